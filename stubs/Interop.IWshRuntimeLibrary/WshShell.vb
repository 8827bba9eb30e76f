' Stand-in for Windows Script Host's COM library (Interop.IWshRuntimeLibrary): this machine has no COM.
' A shortcut is saved as a small text file at its path, naming its target and its icon.
Imports System.IO

Public Interface WshShell
    Function CreateShortcut(ByVal PathLink As String) As Object
End Interface

Public Interface IWshShortcut
    Property TargetPath As String
    Property IconLocation As String
    Sub Save()
End Interface

Public Class WshShellClass
    Implements WshShell

    Public Function CreateShortcut(ByVal PathLink As String) As Object Implements WshShell.CreateShortcut
        Return New WshShortcut(PathLink)
    End Function
End Class

Public Class WshShortcut
    Implements IWshShortcut

    Private ReadOnly yol As String

    Public Sub New(ByVal PathLink As String)
        yol = PathLink.Replace("\"c, Path.DirectorySeparatorChar)
    End Sub

    Public Property TargetPath As String Implements IWshShortcut.TargetPath
    Public Property IconLocation As String Implements IWshShortcut.IconLocation

    ' A Windows desktop always exists; this machine may lack the folder, so it is made.
    Public Sub Save() Implements IWshShortcut.Save
        Directory.CreateDirectory(Path.GetDirectoryName(yol))
        File.WriteAllText(yol, "TargetPath=" & TargetPath & vbCrLf & "IconLocation=" & IconLocation & vbCrLf)
    End Sub
End Class
