' Stand-in for gdi32's GetDeviceCaps, which Template.PrinterBounds calls; there is no gdi32 here.
' It is compiled into the program (TheLabeler.vbproj).
Module Gdi32

    Private Const PHYSICALOFFSETX As Integer = 112
    Private Const PHYSICALOFFSETY As Integer = 113

    ''' <summary>
    ''' Answers the printer's physical offsets: Mono's page Graphics starts at the paper's corner, so
    ''' both are 0. No other capability is asked for.
    ''' </summary>
    Public Function GetDeviceCaps(ByVal hdc As IntPtr, ByVal nIndex As Integer) As Integer
        Select Case nIndex
            Case PHYSICALOFFSETX, PHYSICALOFFSETY
                Return 0
        End Select
        Throw New NotSupportedException("GetDeviceCaps " & nIndex)
    End Function

End Module
