''' <summary>
''' Counter dialog: the label's counter starts at StartValue, steps by Increment on every printed
''' label and stops after EndValue. Callers set the values, call ShowCounter, then read the controls.
''' </summary>
Public Class fCounter

    ''' <summary>
    ''' Only Insert (or Update) sets this True.
    ''' </summary>
    Private bGetValues As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Property StartValue() As Object
        Get
            Return numStart.Value
        End Get
        Set(ByVal Value As Object)
            numStart.Value = Value
        End Set
    End Property

    Public Property EndValue() As Object
        Get
            Return numEnd.Value
        End Get
        Set(ByVal Value As Object)
            numEnd.Value = Value
        End Set
    End Property

    Public Property Increment() As Object
        Get
            Return numIncrement.Value
        End Get
        Set(ByVal Value As Object)
            numIncrement.Value = Value
        End Set
    End Property

    ''' <summary>
    ''' Blocks until the dialog closes and reports whether Insert was used.
    ''' </summary>
    Public Function ShowCounter() As Boolean
        ShowDialog()
        Return bGetValues
    End Function

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        bGetValues = True
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        bGetValues = False
        Close()
    End Sub

End Class
