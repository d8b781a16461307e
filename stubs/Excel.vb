' Stand-in for Excel (CreateObject("Excel.Application")), which KanjiRomajiHenkan asks for the reading
' of a name. No reading dictionary is on this machine: a kana name is its own reading, so the text
' comes back as it is handed in.
<System.Runtime.InteropServices.ProgId("Excel.Application")>
Public Class ExcelApplication
    Public Function GetPhonetic(ByVal text As String) As String
        Return text
    End Function

    ' Excel ends its process on Quit; this stand-in runs in the program and has none to end.
    Public Sub Quit()
    End Sub
End Class
