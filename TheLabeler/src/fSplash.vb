''' <summary>
''' Start-up window shown by Labeler.Main until the main window has loaded.
''' </summary>
Public Class fSplash

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
