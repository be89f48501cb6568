' Stand-in for the Windows shell's WScript.Shell COM object, which this machine has no COM for.
' Placed beside the calling assembly, it is what CreateObject("WScript.Shell") makes. A shortcut
' is a small text file that holds its target and icon location.

Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")> _
Public Class WshShell

    ''' <summary>Only a name ending in .lnk or .url is accepted.</summary>
    Public Function CreateShortcut(ByVal PathLink As String) As Object
        Select Case Path.GetExtension(PathLink).ToLowerInvariant()
            Case ".lnk", ".url"
                Return New WshShortcut(PathLink)
        End Select
        Throw New ArgumentException("The shortcut path must end with .lnk or .url.", "PathLink")
    End Function
End Class

Public Class WshShortcut
    Private ReadOnly myPathLink As String
    Public Property TargetPath As String = ""
    Public Property IconLocation As String = ""

    Public Sub New(ByVal PathLink As String)
        myPathLink = PathLink
    End Sub

    Public Sub Save()
        File.WriteAllLines(myPathLink, {"TargetPath=" & TargetPath, "IconLocation=" & IconLocation})
    End Sub
End Class
