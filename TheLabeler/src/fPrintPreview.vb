' Shows a print document from the caller in a preview that auto-zooms to fit, and lets the user
' open a print setup dialog from the toolbar. The copy count and position index chosen there are
' stored and exposed read-only for the caller to read.
#Region " Imports "

Option Strict On

Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data.SqlClient

#End Region


Public Class fPrintPreview

    Public Sub New(ByVal doc As Printing.PrintDocument)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        PrintPreviewControl1.Document = doc

    End Sub


#Region " Windows Member Variables "

    ''' <summary>
    ''' One copy and direction index zero stay in effect until the setup dialog is used.
    ''' </summary>
    Private _nPrintCopies As Integer = 1
    Private _nPrintDirection As Integer = 0

    Public ReadOnly Property PrintCopies() As Integer
        Get
            Return _nPrintCopies
        End Get
    End Property

    Public ReadOnly Property PrintDirection() As Integer
        Get
            Return _nPrintDirection
        End Get
    End Property

#End Region


#Region " Windows Form Behaviors and Event Handlers "

    Private Sub fPrintPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrintPreviewControl1.AutoZoom = True

    End Sub

    Private Sub UltraToolbarsManager1_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles UltraToolbarsManager1.ToolClick

        ' Only the PrintSetup tool key is acted on, and any other key is ignored.
        Select Case e.Tool.Key
            Case "PrintSetup"

                Dim objPrintProps As New fPrint
                ' The value returned by PrintProperties becomes the copy count, and the position
                ' index is then read from the same dialog instance.
                _nPrintCopies = objPrintProps.PrintProperties(False)
                _nPrintDirection = objPrintProps.cboPosition.SelectedIndex

        End Select

    End Sub

#End Region

End Class
