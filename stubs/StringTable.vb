' Stand-in for the program's string table, whose texts are hidden from a reader and were not shipped.
' It returns a tag naming the entry (its offset), never a text.
Namespace TextResources
    Public Module StringTable
        Public Function GetString(ByVal offset As Integer) As String
            Return "[" & offset & "]"
        End Function
    End Module
End Namespace
