' Stand-in for the Windows Script Host's WScript.Shell, which CreateObject finds by its ProgId.
' It holds only what MakeShortcut uses; Save writes the shortcut as plain text of its properties,
' not in the binary .lnk format.
<System.Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WScriptShell

    Public Function CreateShortcut(ByVal path As String) As WScriptShortcut
        Return New WScriptShortcut(path)
    End Function
End Class

Public Class WScriptShortcut
    Private ReadOnly path As String
    Public Property TargetPath As String
    Public Property WindowStyle As Integer
    Public Property IconLocation As String
    Public Property WorkingDirectory As String

    Public Sub New(ByVal path As String)
        Me.path = path
    End Sub

    Public Sub Save()
        IO.File.WriteAllLines(path, {"TargetPath=" & TargetPath, "WindowStyle=" & WindowStyle, "IconLocation=" & IconLocation, "WorkingDirectory=" & WorkingDirectory})
    End Sub
End Class
