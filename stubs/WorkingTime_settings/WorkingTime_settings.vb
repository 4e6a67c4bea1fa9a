' STAND-IN for WorkingTime_settings.exe, the maker's separate, elevated settings helper, which this
' repository does not hold. Form_settings starts it from the program's folder with the arguments
' that Form_settings.cmdSettingsArguments builds, and it does their real work:
'   \autoStart@True            writes the Run value "WorkingTime" = the path of WorkingTime.exe
'   \autoStart@False           deletes that value
'   \prjFolderAllUsersRights@  creates the all-users projects folder and opens it to every user
Imports Microsoft.Win32

Module WorkingTime_settings

    Sub Main(ByVal args() As String)
        For Each arg As String In args
            ' Mono's shell start drops the leading "\" that Windows hands on.
            Dim parts() As String = arg.TrimStart("\"c).Split("@"c)
            Select Case parts(0)
                Case "autoStart"
                    Using runKey As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                        If CBool(parts(1)) Then
                            ' The program starts this helper by a path ending in "\WorkingTime_settings.exe".
                            Dim helper As String = Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, IO.Path.DirectorySeparatorChar)
                            runKey.SetValue("WorkingTime", IO.Path.Combine(IO.Path.GetDirectoryName(helper), "WorkingTime.exe"))
                        Else
                            runKey.DeleteValue("WorkingTime", False)
                        End If
                    End Using
                Case "prjFolderAllUsersRights"
                    ' Built as Form_settings builds it: the all-users data folder less the version.
                    Dim folder As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData
                    folder = folder.Remove(folder.Length - My.Application.Info.Version.ToString.Length) & "Projects"
                    IO.Directory.CreateDirectory(folder)
                    Process.Start("chmod", "a+rwx """ & folder & """").WaitForExit()
            End Select
        Next
    End Sub

End Module
