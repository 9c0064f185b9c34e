' Stand-in for Windows Script Host's WScript.Shell, built into FennoVan where the OS is not Windows:
' with no COM, CreateObject("WScript.Shell") makes this class. Only what FennoVan calls.
<ProgId("WScript.Shell")>
Public Class WshShell
    Public Function CreateShortcut(PathLink As String) As WshShortcut
        Return New WshShortcut With {.FullName = PathLink}
    End Function
End Class

Public Class WshShortcut
    Public FullName As String
    Public TargetPath As String = ""

    ' Writes a small file at the link's path naming its target.
    Public Sub Save()
        IO.File.WriteAllText(FullName, "[Shortcut]" & vbCrLf & "TargetPath=" & TargetPath & vbCrLf)
    End Sub
End Class
