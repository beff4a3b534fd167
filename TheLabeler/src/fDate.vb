''' <summary>
''' Date and time dialog: the user picks a format and DateString is the current date and time in
''' it. Callers set DateFormat (and DateString) to edit, call ShowDateTime, then read both back.
''' </summary>
Public Class fDate

    Private bGetValues As Boolean
    Private _dateFormat As String = "MM/dd/yyyy"
    Private _dateString As String = ""

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Property DateFormat() As String
        Get
            Return _dateFormat
        End Get
        Set(ByVal Value As String)
            _dateFormat = Value
        End Set
    End Property

    Public Property DateString() As String
        Get
            Return _dateString
        End Get
        Set(ByVal Value As String)
            _dateString = Value
        End Set
    End Property

    ''' <summary>
    ''' Blocks until the dialog closes and reports whether Insert was used.
    ''' </summary>
    Public Function ShowDateTime() As Boolean
        ShowDialog()
        Return bGetValues
    End Function

    Private Sub fDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The item text is the .NET format string itself, so the preview shows what it gives.
        With cboFormat
            .Items.Add("MM/dd/yyyy")
            .Items.Add("dd/MM/yyyy")
            .Items.Add("yyyy-MM-dd")
            .Items.Add("MMMM d, yyyy")
            .Items.Add("dddd, MMMM d, yyyy")
            .Items.Add("hh:mm tt")
            .Items.Add("HH:mm")
            .Items.Add("MM/dd/yyyy hh:mm tt")
            .Text = _dateFormat
        End With
        ShowSample()
    End Sub

    Private Sub cboFormat_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFormat.ValueChanged
        ShowSample()
    End Sub

    Private Sub ShowSample()
        Try
            lblSample.Text = Date.Now.ToString(cboFormat.Text)
        Catch ex As FormatException
            lblSample.Text = ""
        End Try
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        ShowSample()
        _dateFormat = cboFormat.Text
        _dateString = lblSample.Text
        bGetValues = True
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        bGetValues = False
        Close()
    End Sub

End Class
