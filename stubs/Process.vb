' Stand-in for the shell's opening of a URL or a document (Process.Start with shell execute), which
' Mono here cannot do: it hands the name to the desktop's opener, xdg-open, which uses $BROWSER when
' no desktop is set up; a path written with "\" as Windows took it is handed on with "/". Only the
' two members the program calls.
Namespace Global.System.Diagnostics
    Public Class Process
        Public Shared Function Start(ByVal fileName As String) As Process
            Shell("xdg-open """ & fileName & """")
            Return Nothing
        End Function

        Public Shared Function Start(ByVal info As ProcessStartInfo) As Process
            Return Start(info.FileName.Replace("\", "/"))
        End Function
    End Class
End Namespace
