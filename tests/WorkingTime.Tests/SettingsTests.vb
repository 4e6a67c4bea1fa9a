Imports WorkingTime.My

''' <summary>
''' Each test runs its body on the shared UI thread through Run and starts from a fresh program
''' state. It then drives the settings dialog through WithSettings and checks stored values after
''' MySettings.Default.Reload, which reads them back from the settings file.
''' </summary>
Public Class SettingsTests
    Private Shared ReadOnly RunValues As String = Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH") & "/LocalMachine/software/microsoft/windows/currentversion/run/values.xml"

    ''' <summary>
    ''' Builds the expected per-user projects folder. CurrentUserApplicationData ends with the
    ''' version folder, so removing as many characters as the version string has keeps the path up
    ''' to the separator before it; "Projects\" is then appended. For example, a path ending in a
    ''' 7-character version becomes that parent path plus "Projects\".
    ''' </summary>
    Private Shared Function UserFolder() As String
        Dim userData As String = MyProject.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
        Return userData.Remove(userData.Length - MyProject.Application.Info.Version.ToString.Length) & "Projects\"
    End Function

    ''' <summary>
    ''' Starts the program as at its first start, on the current user's projects folder.
    ''' </summary>
    Private Shared Sub StartInUserFolder()
        StartProgram()
        MySettings.Default.sProjectsFolder = ""
        MyProject.Forms.Form_projectManager.Dispose()
        MyProject.Forms.Form_projectManager.Show()
        Pump()
    End Sub

    ''' <summary>
    ''' Opens the settings from the main window and hands them to act while they are shown.
    ''' </summary>
    Private Shared Sub WithSettings(ByVal act As Action(Of WorkingTime.Form_settings))
        ' The handler is registered before the click because the click shows the settings modally
        ' and only returns once they close. The timer fires inside that modal loop, and
        ' OnNextDialog only picks up modal forms.
        OnNextDialog(Sub(f) act(CType(f, WorkingTime.Form_settings)))
        MyProject.Forms.Form_projectManager.ToolBtn_settings.PerformClick()
    End Sub

    <Fact>
    Public Sub OpacityAndHideAtStart_PreviewedSavedAndKept_DefaultThenCancelChangesNothing()
        Run(Sub()
                StartInUserFolder()
                WithSettings(Sub(s)
                                 ' Moving the track bar previews the opacity on a counter window
                                 ' whose title ends with sFakeCounterTitle. Single fails if no
                                 ' such window, or more than one, is open. A value of 60 maps to
                                 ' an opacity of 0.6, compared to two decimals.
                                 s.myTrackBarOpacity.Value = 60
                                 Dim preview As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text.EndsWith(Resources.sFakeCounterTitle))
                                 Assert.Equal(0.6, preview.Opacity, 2)
                                 Assert.Equal("60%", s.Label_currentValue.Text)
                                 s.CheckBox_hideCounterStartRecord.Checked = True
                                 s.Btn_OK.PerformClick()
                             End Sub)
                ' Reopening shows the saved 60. Default resets the dialog's controls, and Cancel
                ' must then discard that reset, which the reload below confirms.
                WithSettings(Sub(s)
                                 Assert.Equal(60, s.myTrackBarOpacity.Value)
                                 s.Btn_default.PerformClick()
                                 Assert.Equal(100, s.myTrackBarOpacity.Value)
                                 Assert.False(s.CheckBox_hideCounterStartRecord.Checked)
                                 s.Btn_cancel.PerformClick()
                             End Sub)
                MySettings.Default.Reload()
                Assert.Equal(60, MySettings.Default.iCounterOpacity)
                Assert.True(MySettings.Default.hideCounterStartRecord)
                Assert.Equal(UserFolder(), MySettings.Default.sProjectsFolder)
            End Sub)
    End Sub

    <Fact>
    Public Sub Language_ChoiceEnablesApplyAndAsksToRestart()
        Run(Sub()
                StartInUserFolder()
                ' Declared outside the dialog lambda so the message text, filled in by the timer
                ' when the message box appears, can be read after the dialog has closed.
                Dim question As Func(Of String) = Nothing
                WithSettings(Sub(s)
                                 s.ComboBox_lang.SelectedItem = "Français"
                                 Assert.True(s.Btn_apply.Enabled)
                                 ' Answers No to the message that Apply raises. The chosen
                                 ' language is still stored, as the reload below shows, even
                                 ' though the dialog is then cancelled.
                                 question = AnswerNextMessage(DialogResult.No)
                                 s.Btn_apply.PerformClick()
                                 Assert.True(s.Btn_apply.Enabled)
                                 s.Btn_cancel.PerformClick()
                             End Sub)
                ' The expected text is the product name and the two resource lines joined by
                ' vbNewLine.
                Assert.Equal("WorkingTime " & Resources.msgNewSettings_1 & vbNewLine & Resources.msgNewSettings_2, question())
                MySettings.Default.Reload()
                Assert.Equal("fr-FR", MySettings.Default.userLang.Name)
            End Sub)
    End Sub

    <Fact>
    Public Sub Language_RestartKeepsTheOtherChangesAndTheMovedFolder()
        Run(Sub()
                StartProgram("Alpha", "Default" & vbLf)
                ' Deleting the user folder first means only files moved by this test can be found
                ' there.
                If Directory.Exists(UserFolder) Then Directory.Delete(UserFolder, True)
                ' The test host has no entry assembly, so Application.Restart throws instead of restarting.
                Assert.Null(Reflection.Assembly.GetEntryAssembly())
                Dim restarted As Exception = Nothing
                WithSettings(Sub(s)
                                 s.ComboBox_lang.SelectedItem = "Français"
                                 s.myTrackBarOpacity.Value = 60
                                 s.RadioBtn_currentUser.Checked = True
                                 ' Nested handler for the folder dialog that Apply opens. Before
                                 ' clicking Btn_move, it arms an answer of Yes for the next
                                 ' message box to appear.
                                 OnNextDialog(Sub(d)
                                                  AnswerNextMessage(DialogResult.Yes)
                                                  CType(Member(d, "Btn_move"), Button).PerformClick()
                                              End Sub)
                                 ' Record.Exception keeps the restart's exception, so the test can
                                 ' go on to check that the settings and the moved file were saved
                                 ' before it.
                                 restarted = Record.Exception(Sub() s.Btn_apply.PerformClick())
                             End Sub)
                MyProject.Application.SaveMySettingsOnExit = True
                Assert.IsType(Of NotSupportedException)(restarted)
                MySettings.Default.Reload()
                Assert.Equal("fr-FR", MySettings.Default.userLang.Name)
                Assert.Equal(60, MySettings.Default.iCounterOpacity)
                Assert.Equal(UserFolder, MySettings.Default.sProjectsFolder)
                Assert.True(File.Exists(UserFolder() & "Alpha.proj"))
            End Sub)
    End Sub

    <Fact>
    Public Sub SettingsStillAtTheirDefaults_AreKeptBySavingAndReloading()
        Run(Sub()
                ' Saving first and then deleting this test host's user.config files leaves every
                ' setting with no stored value.
                StartProgram()
                MySettings.Default.Save()
                ' As at a first start: no settings file, every value at its default.
                Dim userData As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
                For Each userConfig As String In Directory.GetFiles(userData, "user.config", SearchOption.AllDirectories)
                    If userConfig.Contains("WorkingTime.Tests") Then File.Delete(userConfig)
                Next
                ' Only iCounterOpacity is changed before saving. A fresh instance then shows
                ' whether the untouched values come back as their defaults after a save and
                ' reload.
                Dim firstStart As New MySettings
                firstStart.iCounterOpacity = 50
                firstStart.Save()
                Dim firstReport As New SettingsReport
                firstReport.Save()

                Dim restart As New MySettings
                Assert.Equal(50, restart.iCounterOpacity)
                Assert.Equal("http://localhost/", restart.myURL)
                Assert.Equal(SystemColors.Window, restart.myBackgroundColor)
                ' The profile colours list must hold exactly this one default entry.
                Assert.Equal({"-16246489@-16745027@-1@-16246489@Default"}, New SettingsReport().sProfilesColorsList.Cast(Of String))
            End Sub)
    End Sub

    <Theory>
    <InlineData("copy")>
    <InlineData("move")>
    <InlineData("cancel")>
    Public Sub NewProjectsFolder_CopiesMovesOrKeepsTheProjectFiles(ByVal choice As String)
        Run(Sub()
                Dim folder As String = StartProgram("Alpha", "Default" & vbLf & "60" & vbLf, "Beta", "<noGroup>" & vbLf)
                Dim lastWorked As New Date(2020, 1, 2, 3, 4, 5)
                File.SetLastWriteTime(folder & "Alpha.proj", lastWorked)
                If Directory.Exists(UserFolder) Then Directory.Delete(UserFolder, True)
                WithSettings(Sub(s)
                                 ' The folder starts outside the user folder, so the all-users
                                 ' choice is ticked.
                                 Assert.True(s.RadioBtn_allUser.Checked)
                                 s.RadioBtn_currentUser.Checked = True
                                 ' Picks Btn_copy, Btn_move or Btn_cancel in the folder dialog,
                                 ' according to the InlineData value.
                                 OnNextDialog(Sub(d) CType(Member(d, "Btn_" & choice), Button).PerformClick())
                                 s.Btn_OK.PerformClick()
                             End Sub)
                ' With cancel, the setting, the old folder and its two files stay as they were.
                ' With copy or move, both files land in UserFolder; only copy keeps the old
                ' folder.
                If choice = "cancel" Then
                    Assert.Equal(folder, MySettings.Default.sProjectsFolder)
                    Assert.False(Directory.Exists(UserFolder))
                    Assert.Equal(2, Directory.GetFiles(folder).Length)
                Else
                    Assert.Equal(UserFolder, MySettings.Default.sProjectsFolder)
                    Assert.Equal({"Alpha.proj", "Beta.proj"}, Directory.GetFiles(UserFolder).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n))
                    Assert.Equal(lastWorked, File.GetLastWriteTime(UserFolder & "Alpha.proj"))
                    Assert.Equal(choice = "copy", Directory.Exists(folder))
                    ' The project list stores paths with forward slashes, so the expected path has
                    ' its backslashes replaced.
                    Assert.Equal((UserFolder() & "Alpha.proj").Replace("\", "/"), WorkingTime.Projects.projectsFile.First().sFullName)
                End If
                ' Whichever choice was made, Alpha's row still shows the time read from its file.
                Assert.Equal("00:01:00", RowOf("Alpha").Cells(6).Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub AutoStart_WrittenAndRemovedThroughTheHelper()
        Run(Sub()
                StartInUserFolder()
                ' The path that must appear among the Run values is the program file beside the
                ' assembly holding Form_settings.
                Dim exe As String = Path.Combine(Path.GetDirectoryName(GetType(WorkingTime.Form_settings).Assembly.Location), "WorkingTime.exe")
                WithSettings(Sub(s)
                                 s.CheckBox_winAutoStart.Checked = True
                                 s.Btn_OK.PerformClick()
                             End Sub)
                ' The registry file is written outside this thread. The loop polls it up to 100
                ' times with 100 ms sleeps, about ten seconds, before asserting.
                Dim written As Boolean = False
                For i As Integer = 1 To 100
                    written = File.Exists(RunValues) AndAlso File.ReadAllText(RunValues).Contains(exe)
                    If written Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Assert.True(written)
                Assert.Contains("name=""WorkingTime""", File.ReadAllText(RunValues))

                ' Mono keeps the registry as it read it first, so the settings are shown the value as they
                ' read it after a restart: the box ticked.
                WithSettings(Sub(s)
                                 ' Setting the private field, then ticking and unticking, makes
                                 ' the box go from ticked to unticked whatever state it opened in.
                                 ' OK then has a change to apply, which removes the entry.
                                 s.GetType().GetField("currentCheckWinAutoStartState", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(s, True)
                                 s.CheckBox_winAutoStart.Checked = True
                                 s.CheckBox_winAutoStart.Checked = False
                                 s.Btn_OK.PerformClick()
                             End Sub)
                ' Polls the same way until the program path has left the file.
                For i As Integer = 1 To 100
                    If Not File.ReadAllText(RunValues).Contains(exe) Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Assert.DoesNotContain(exe, File.ReadAllText(RunValues))
            End Sub)
    End Sub

    <Fact>
    Public Sub HelperArguments_FollowEachChange()
        Run(Sub()
                StartInUserFolder()
                WithSettings(Sub(s)
                                 Assert.True(s.RadioBtn_currentUser.Checked)
                                 ' With the current user's folder and nothing changed, no helper
                                 ' arguments are built. Each change appends one argument starting
                                 ' with a space; the all-users one carries an empty value after
                                 ' "@".
                                 Assert.Equal("", CallPrivate(s, "cmdSettingsArguments"))
                                 s.CheckBox_winAutoStart.Checked = True
                                 Assert.Equal(" \autoStart@True", CallPrivate(s, "cmdSettingsArguments"))
                                 s.RadioBtn_allUser.Checked = True
                                 Assert.Equal(" \autoStart@True \prjFolderAllUsersRights@", CallPrivate(s, "cmdSettingsArguments"))
                                 s.Btn_cancel.PerformClick()
                             End Sub)
                ' After the cancel, the projects folder is pointed somewhere other than
                ' UserFolder. Choosing the current user then still builds no arguments.
                MySettings.Default.sProjectsFolder = Path.GetTempPath()
                WithSettings(Sub(s)
                                 s.RadioBtn_currentUser.Checked = True
                                 Assert.Equal("", CallPrivate(s, "cmdSettingsArguments"))
                                 s.Btn_cancel.PerformClick()
                             End Sub)
            End Sub)
    End Sub

End Class
