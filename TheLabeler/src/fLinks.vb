''' <summary>
''' A small dialog: the OK button closes it, and each of the two link labels passes a fixed login
''' page address to Labeler.OpenOnDesktop. The form keeps no state, so its handlers can run in any
''' order or repeatedly.
''' </summary>
Public Class fLinks

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub lnkCan_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCan.LinkClicked
        ' This handler and the lnkUSA one differ only in the path segment of the address they
        ' pass.
        Labeler.OpenOnDesktop("http://www.registration-site.example/cdn/index.php?main_page=login")

    End Sub

    Private Sub lnkUSA_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUSA.LinkClicked
        Labeler.OpenOnDesktop("http://www.registration-site.example/us/index.php?main_page=login")
    End Sub
End Class
