Imports System.Configuration.Install
Imports SetupCustomAction

''' <summary>Runs InstallerClass as the setup program does, with the WScript.Shell stand-in.</summary>
Public Class SetupCustomActionTests
    ''' <summary>
    ''' Each test instance gets its own empty temp directory, which acts as the desktop and also
    ''' holds the target file.
    ''' </summary>
    Private ReadOnly myDesktop As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private ReadOnly myTarget As String = Path.Combine(myDesktop, "WebPrint.exe")

    Public Sub New()
        ' Set before any InstallerClass runs, so that the desktop folder, which Mono resolves from
        ' this variable, is this directory.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", myDesktop)
    End Sub

    Private Function NewAction(ParamArray Parameters As String()) As InstallerClass
        Dim Action As New InstallerClass
        Action.Context = New InstallContext()
        ' Parameters come as name, value pairs, so the count must be even. For example,
        ' ("TargetFileName", t, "DesktopLinkFileName", "WebPrint.lnk") takes i = 0 and i = 2.
        For i As Integer = 0 To Parameters.Length - 1 Step 2
            Action.Context.Parameters(Parameters(i)) = Parameters(i + 1)
        Next
        Return Action
    End Function

    <Fact>
    Public Sub Install_makes_the_desktop_link_and_Uninstall_deletes_it_even_twice()
        ' The target only has to exist, since an install without it makes no link. Its content is
        ' never read.
        File.WriteAllText(myTarget, "")
        Dim State As New Hashtable
        With NewAction("TargetFileName", myTarget, "DesktopLinkFileName", "WebPrint.lnk")
            .Install(State)
            .Commit(State)
        End With
        Dim Link As String = Path.Combine(myDesktop, "WebPrint.lnk")
        Assert.Equal({"TargetPath=" & myTarget, "IconLocation=" & myTarget & ", 0"}, File.ReadAllLines(Link))

        ' Uninstall needs only the link name and gets no state. The second call, on a link already
        ' gone, must simply not throw.
        NewAction("DesktopLinkFileName", "WebPrint.lnk").Uninstall(Nothing)
        Assert.False(File.Exists(Link))
        NewAction("DesktopLinkFileName", "WebPrint.lnk").Uninstall(Nothing)
    End Sub

    <Fact>
    Public Sub Install_without_the_target_file_makes_no_link()
        Dim State As New Hashtable
        With NewAction("TargetFileName", myTarget, "DesktopLinkFileName", "WebPrint.lnk")
            .Install(State)
            ' After Rollback, nothing may be left on the desktop.
            .Rollback(State)
        End With
        Assert.Empty(Directory.GetFiles(myDesktop))
    End Sub

    <Fact>
    Public Sub CreateShortcut_gives_the_link_or_Nothing_for_a_name_that_is_no_lnk_or_url()
        Assert.Equal(Path.Combine(myDesktop, "a.url"), New InstallerClass().CreateShortcut(Path.Combine(myDesktop, "a.url"), myTarget, "").FullName)
        ' A .txt name gives Nothing, not a shortcut.
        Assert.Null(New InstallerClass().CreateShortcut(Path.Combine(myDesktop, "a.txt"), myTarget, ""))
    End Sub
End Class
