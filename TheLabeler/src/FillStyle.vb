''' <summary>
''' The UserControl base and the combo box and preview panel are declared in FillStyle.Designer.vb.
''' </summary>
Public Class FillStylePicker

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class
