''' <summary>
''' Button numbers don't follow grid order: UltraButton1 is top-left, UltraButton5 top-middle and
''' UltraButton9 bottom-left.
''' </summary>
Public Class ShapePicker

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
