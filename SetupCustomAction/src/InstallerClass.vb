Imports System.Collections
Imports System.ComponentModel
Imports System.Configuration.Install
Imports System.IO
Imports System.Runtime.InteropServices.Marshal


''' <summary>
''' Without RunInstaller(True), the setup does not find this class and never runs these steps.
''' </summary>
<RunInstaller(True)> _
Public Class InstallerClass
    Inherits System.Configuration.Install.Installer

#Region " Component Designer generated code "
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes sure the base Dispose runs even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub
#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Override the installer's Install method.
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand)> _
    Public Overrides Sub Install(ByVal stateSaver As System.Collections.IDictionary)
        'No need for backup in .Net we just need to call this method for each installed component

        'Retrieve the installation Target path and the file(s)
        MyBase.Install(stateSaver)
        ' Take care of target filename case
        Dim TargetFileName As String = Me.Context.Parameters("TargetFileName")
        ' Comparing with "" is false for both an empty and a missing parameter, because VB treats
        ' Nothing as "". Either way no shortcuts are made.
        If TargetFileName > "" Then
            Dim TargetPathName As String = GetTargetPathName(TargetFileName)

            ' If the target file is missing, both shortcuts are skipped without an error.
            If My.Computer.FileSystem.FileExists(TargetPathName) Then ' Does the file exist?
                Dim IconLocation As String
                ' ", 0" picks the first icon stored in the target file.
                IconLocation = TargetPathName + ", 0"

                ' Should we create a link on the Desktop?
                Dim DesktopLinkFileName As String = Me.Context.Parameters("DesktopLinkFileName")
                If DesktopLinkFileName > "" Then
                    Call CreateShortcut(GetDesktopLinkPathName(DesktopLinkFileName), TargetPathName, IconLocation)
                End If

                ' Should we create a link in the SendTo folder?
                Dim SendToLinkFileName As String = Me.Context.Parameters("SendToLinkFileName")
                If SendToLinkFileName > "" Then
                    Call CreateShortcut(GetSendToLinkPathName(SendToLinkFileName), TargetPathName, IconLocation)
                End If
            End If
        End If
    End Sub

    'Override the installer's Commit method.
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand)> _
    Public Overrides Sub Commit(ByVal savedState As System.Collections.IDictionary)
        'We don't have any resource already commited to consolidate the installation so we don't need to perform anything
        MyBase.Commit(savedState)

    End Sub

    'Override the installer's Rollback method.
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand)> _
    Public Overrides Sub Rollback(ByVal savedState As System.Collections.IDictionary)
        'Since we don't make anything during Commit we don't have to performe anything to rollback
        MyBase.Rollback(savedState)

    End Sub

    'Override the installer's Uninstall method.
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand)> _
    Public Overrides Sub Uninstall(ByVal savedState As System.Collections.IDictionary)
        ' Shortcut names come from this call's Context, not from savedState. The uninstall must
        ' get the same DesktopLinkFileName and SendToLinkFileName parameters as the install, or
        ' the shortcuts stay behind.
        MyBase.Uninstall(savedState)
        ' Take care of shortcuts
        Dim DesktopLinkFileName As String = Me.Context.Parameters("DesktopLinkFileName")
        If DesktopLinkFileName > "" Then
            Try
                ' DeleteFile throws when the shortcut is already gone. That error is swallowed so
                ' a missing link never fails the uninstall.
                My.Computer.FileSystem.DeleteFile(GetDesktopLinkPathName(DesktopLinkFileName))
            Catch ex As System.Exception
                ' Ignore
            End Try
        End If

        Dim SendToLinkFileName As String = Me.Context.Parameters("SendToLinkFileName")
        If SendToLinkFileName > "" Then
            Try
                My.Computer.FileSystem.DeleteFile(GetSendToLinkPathName(SendToLinkFileName))
            Catch ex As System.Exception
                ' Ignore
            End Try
        End If

    End Sub

    ' return TargetFileName path
    'TargetFileName compose with Current Path Application and RelativeTargetPath
    Private Function GetTargetPathName(ByVal TargetFileName As String) As String
        ' A relative TargetFileName such as "bin\App.exe" is resolved against this assembly's
        ' folder.
        GetTargetPathName = My.Computer.FileSystem.CombinePath(My.Application.Info.DirectoryPath, TargetFileName)
    End Function

    Private Function GetDesktopLinkPathName(ByVal DesktopLinkFileName As String) As String
        GetDesktopLinkPathName = My.Computer.FileSystem.CombinePath(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), DesktopLinkFileName)
    End Function

    Private Function GetSendToLinkPathName(ByVal SendToLinkFileName As String) As String
        GetSendToLinkPathName = My.Computer.FileSystem.CombinePath(Environment.GetFolderPath(Environment.SpecialFolder.SendTo), SendToLinkFileName)
    End Function

    ' Create a shortcut in LinkPathName folder.
    Public Function CreateShortcut(ByVal LinkPathName As String, ByVal TargetPathName As String, ByVal IconLocation As String) As IO.FileInfo
        Dim shellObject As Object = Nothing
        Dim shortcutObject As Object = Nothing
        CreateShortcut = Nothing

        Try
            ' These calls are late-bound COM calls, so this file must compile with Option Strict
            ' Off.
            shellObject = CreateObject("WScript.Shell")
            ' WScript.Shell accepts only a .lnk or .url name here. Any other name throws, and the
            ' Catch below hides it.
            shortcutObject = shellObject.CreateShortcut(LinkPathName)
            shortcutObject.TargetPath = TargetPathName
            shortcutObject.IconLocation = IconLocation
            shortcutObject.Save()
            shortcutObject = Nothing

            ' The result is Nothing whenever any step above fails. Install ignores it, so a failed
            ' shortcut does not stop the installation.
            CreateShortcut = New IO.FileInfo(LinkPathName)
        Catch ex As System.Exception
            ' Ignore
        End Try

    End Function

End Class
