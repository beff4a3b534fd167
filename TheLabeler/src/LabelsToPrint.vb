''' <summary>
''' One label of the sheet map in fPrint: where it is drawn, its number counted down each column
''' first, and whether it prints.
''' </summary>
Public Structure LabelsToPrint
    Public X As Single
    Public Y As Single
    Public Number As Integer
    Public Print As Boolean
End Structure
