' Stands in for the setup program, which runs the custom action on Windows: each /Key=Value
' argument goes into the InstallContext's Parameters, then InstallerClass runs Install and Commit
' with one state dictionary, or Uninstall when /uninstall is given.
'   mono SetupHost.exe /TargetFileName=<file> /DesktopLinkFileName=<name>.lnk [/uninstall]

Imports System.Configuration.Install

Module SetupHost

    Sub Main(ByVal Args As String())
        Dim Action As New SetupCustomAction.InstallerClass
        Action.Context = New InstallContext()
        Dim Uninstall As Boolean = False
        For Each Arg As String In Args
            Dim Pair As String() = Arg.TrimStart("/"c).Split({"="c}, 2)
            If Pair.Length = 2 Then
                Action.Context.Parameters(Pair(0)) = Pair(1)
            ElseIf Pair(0).ToLower() = "uninstall" Then
                Uninstall = True
            End If
        Next

        Dim State As New Hashtable
        If Uninstall Then
            Action.Uninstall(Nothing)
        Else
            Action.Install(State)
            Action.Commit(State)
        End If
    End Sub

End Module
