Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace Global.FileClasses

    ''' <summary>
    ''' Reads the label-sheet templates that fTemplateCreate writes with BinaryFormatter.
    ''' </summary>
    Public Class Files

        ''' <summary>
        ''' One label sheet. Sizes and margins are in inches; Shape is 0 rectangle, 1 rounded
        ''' rectangle, 2 ellipse.
        ''' </summary>
        <Serializable()> _
        Public Class Templates
            Public Company As Integer
            Public Number As String
            Public Name As String
            Public Description As String
            Public Filename As String
            Public ImageName As String
            Public TempWidth As Single
            Public TempHeight As Single
            Public TopMargin As Single
            Public LeftMargin As Single
            Public HorLabelJoinMargin As Single
            Public VerLabelJoinMargin As Single
            Public TopLabelMargin As Single
            Public LeftLabelMargin As Single
            Public RightLabelMargin As Single
            Public BottomLabelMargin As Single
            Public NumLabelsAcross As Single
            Public NumLabelsDown As Single
            Public Orientation As Integer
            Public Shape As Integer
            Public RoundCorners As Single
            Public PageWidth As Single
            Public PageHeight As Single
        End Class

        Public Function ReadFile(ByVal sPath As String) As Object
            Dim fs As New FileStream(sPath, FileMode.Open, FileAccess.Read)
            Try
                Return New BinaryFormatter().Deserialize(fs)
            Finally
                fs.Close()
            End Try
        End Function

        ''' <summary>
        ''' Looks for the template file in every folder under Templates, for example
        ''' Templates\Custom\cust001.dat. Returns Nothing when it is not there.
        ''' </summary>
        Public Function FindTemplate(ByVal sFileName As String) As Templates
            Dim sRoot As String = Application.StartupPath & "\Templates"
            If Not Directory.Exists(sRoot) Then Return Nothing
            For Each sPath As String In Directory.GetFiles(sRoot, sFileName, SearchOption.AllDirectories)
                Return CType(ReadFile(sPath), Templates)
            Next
            Return Nothing
        End Function

    End Class

End Namespace
