''' <summary>
''' File dialogs for labels, which are kept in the Labels folder beside the program as .lbl files.
''' </summary>
Public Class GUICommands

    Private Const LabelFilter As String = "Label Files (*.lbl)|*.lbl"

    ''' <summary>
    ''' Asks where to save the label. Returns the chosen path, or String.Empty when cancelled.
    ''' </summary>
    Public Function Save(ByVal sLabelName As String) As String
        Dim dlg As New SaveFileDialog
        dlg.Filter = LabelFilter
        dlg.DefaultExt = "lbl"
        dlg.InitialDirectory = Application.StartupPath & "\Labels"
        dlg.FileName = sLabelName
        If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
        Return String.Empty
    End Function

    ''' <summary>
    ''' Asks for a saved label to open. Returns its path, or String.Empty when cancelled.
    ''' </summary>
    Public Function Open() As String
        Dim dlg As New OpenFileDialog
        dlg.Filter = LabelFilter
        dlg.InitialDirectory = Application.StartupPath & "\Labels"
        If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
        Return String.Empty
    End Function

End Class
