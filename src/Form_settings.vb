' Edits the program's settings: interface language, Windows auto-start, where project files live,
' whether the counter is hidden at start, and counter opacity. Load copies the current values from
' My.Settings and the machine Run registry key into the controls. It also records the auto-start
' and folder choices as they were, so Apply can tell what changed. A separate preview window holds
' a counter that cannot be clicked and follows the opacity slider live. Apply writes the settings
' and passes auto-start and all-users folder changes as arguments to an external settings program.
' It moves or copies project files when the folder changes, and restarts the application if the
' language changed.
Imports System.Globalization
Imports System.IO
Imports Microsoft.Win32

Public Class Form_settings

    Dim myUserName As String
    ''' <summary>
    ''' Preview window for the opacity slider; it is created with the form, filled once by
    ''' CreationFormFakeCounter, and hidden rather than disposed on closing.
    ''' </summary>
    Dim Form_fakeCounter As New Form
    ''' <summary>
    ''' Auto-start state read from the registry at Load; stays False when the Run key has no value
    ''' for the title, and cmdSettingsArguments compares the check box against it.
    ''' </summary>
    Dim currentCheckWinAutoStartState As Boolean
    ''' <summary>
    ''' True when the saved projects folder was the current-user path at Load; used to detect a
    ''' change of radio choice.
    ''' </summary>
    Dim userCheckProjectsPath As Boolean
    ''' <summary>
    ''' Read by Apply right after the folder options dialog closes; Cancel leaves the folder setting
    ''' and files untouched.
    ''' </summary>
    Public dialogFolderResult As Dialog_settingsPrjFolderOptions.Result

    ''' <summary>
    ''' Builds the argument string for the external settings program from only what changed since
    ''' Load. Example: auto-start off at Load and now checked gives " \autoStart@True". With no
    ''' changes both parts are Nothing and the result is an empty string, which Apply treats as
    ''' nothing to run.
    ''' </summary>
    Private Function cmdSettingsArguments() As String
        Dim winAutoStartCmd As String = Nothing
        Dim usersRights As String = Nothing

        If Not (currentCheckWinAutoStartState = CBool(CheckBox_winAutoStart.CheckState)) Then
            winAutoStartCmd = " \autoStart@" & CheckBox_winAutoStart.Checked
        Else
            winAutoStartCmd = Nothing
        End If

        ' Not binds tighter than And, so the rights part is added only when the radio choice
        ' differs from Load and all-users is now selected; going back to current-user adds
        ' nothing.
        If Not (userCheckProjectsPath = RadioBtn_currentUser.Checked) And RadioBtn_allUser.Checked Then
            usersRights = " \prjFolderAllUsersRights@"
        End If

        Return winAutoStartCmd & usersRights
    End Function

    Private Sub Form_settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Text = My.Application.Info.Title
        ' Drops a domain prefix: "DOMAIN\bob" gives "bob"; with no backslash LastIndexOf is -1 and
        ' nothing is removed.
        myUserName = My.User.Name.Remove(0, My.User.Name.LastIndexOf("\") + 1)

        'Add current user name to the radio button textcaption
        If Not (RadioBtn_currentUser.Text.EndsWith(")")) Then
            ' The EndsWith check and the item count check below keep a repeated Load from
            ' appending the name or the languages twice.
            RadioBtn_currentUser.Text = RadioBtn_currentUser.Text & " (" & myUserName & ")"
        End If

        CheckBox_winAutoStart.Checked = False

        'Initialize lang combobox items
        If ComboBox_lang.Items.Count = 0 Then
            ComboBox_lang.Items.Add("English")
            ComboBox_lang.Items.Add("Français")
        End If

        'Activer le bouton apply ssi une valeur a été modifiée
        'Désactiver le bouton apply dès lors que la valeur a été appliquée

        Dim regKey_winAutoStart As RegistryKey

        Dim sProjectsFolder As String

        ' Any saved language other than French shows English.
        Select Case My.Settings.userLang.TwoLetterISOLanguageName
            Case "fr"
                ComboBox_lang.Text = "Français"
            Case Else
                ComboBox_lang.Text = "English"
        End Select

        ' Opens the machine-wide Run key read-only; a value named after the application title
        ' means auto-start is on.
        regKey_winAutoStart = My.Computer.Registry. _
        LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", False)

        If Not (regKey_winAutoStart.GetValue(My.Application.Info.Title) = Nothing) Then
            CheckBox_winAutoStart.Checked = True
            currentCheckWinAutoStartState = CBool(CheckBox_winAutoStart.CheckState)
        End If
        regKey_winAutoStart.Close()


        sProjectsFolder = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData.ToString
        sProjectsFolder = sProjectsFolder.Remove(sProjectsFolder.Length - My.Application.Info.Version.ToString.Length) & _
                                         "Projects\"

        ' Any saved folder other than the current-user one, including a custom path, selects the
        ' all-users button.
        If My.Settings.sProjectsFolder = sProjectsFolder Then
            RadioBtn_currentUser.Checked = True
            userCheckProjectsPath = True
        Else
            RadioBtn_allUser.Checked = True
            userCheckProjectsPath = False
        End If

        CheckBox_hideCounterStartRecord.Checked = My.Settings.hideCounterStartRecord

        Me.myTrackBarOpacity.Value = My.Settings.iCounterOpacity
        Label_minimum.Text = Me.myTrackBarOpacity.Minimum & "%"
        Label_currentValue.Text = My.Settings.iCounterOpacity & "%"
        ' Setting the controls above fired Btn_apply_Enabled, so Apply is disabled last and the
        ' form opens with nothing pending.
        Btn_apply.Enabled = False

    End Sub

    ''' <summary>
    ''' Builds a static copy of the counter for previewing opacity. The start/stop button is
    ''' replaced by a picture of its image, offset 2 pixels, and both that button and the close
    ''' button are disposed so nothing in the preview can be clicked.
    ''' </summary>
    Private Sub CreationFormFakeCounter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim fakeCounter As New CtrlCounter

        fakeCounter.ToolLabelTitleProject.Text = "Project name"
        fakeCounter.Label_workTotal.Text = "00:00:00"

        Dim ImageBtnPlay As New PictureBox
        ImageBtnPlay.Image = fakeCounter.Btn_StartStop.BackgroundImage
        ImageBtnPlay.BackColor = Color.Transparent

        ImageBtnPlay.Location = New Point(fakeCounter.Btn_StartStop.Location.X + 2, fakeCounter.Btn_StartStop.Location.Y + 2)

        fakeCounter.Controls.Add(ImageBtnPlay)

        fakeCounter.Btn_StartStop.Dispose()
        fakeCounter.ToolBtnClose.Dispose()

        Form_fakeCounter.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Form_fakeCounter.Text = My.Application.Info.Title & My.Resources.sFakeCounterTitle
        Form_fakeCounter.ControlBox = False
        Form_fakeCounter.AutoSize = True
        Form_fakeCounter.Size = fakeCounter.Size
        Form_fakeCounter.ShowInTaskbar = False
        Form_fakeCounter.TopMost = True
        Form_fakeCounter.Controls.Add(fakeCounter)
        Form_fakeCounter.Show()
        ' Positioned after Show, over the real counter window, because with the default start
        ' position the form is placed when it is shown.
        Form_fakeCounter.Location = Form_counter.Location
        ' Detaches itself so later Load events on this instance don't build a second preview.
        RemoveHandler Me.Load, AddressOf CreationFormFakeCounter
    End Sub

    Private Sub Form_settings_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' FormClosing hides the preview; this brings it back when the same instance is shown
        ' again.
        If Not Form_fakeCounter.Visible Then Form_fakeCounter.Visible = True
    End Sub

    Private Sub CounterOpacity(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles myTrackBarOpacity.ValueChanged
        ' The slider is a percentage: 75 gives Opacity 0.75.
        Form_fakeCounter.Opacity = myTrackBarOpacity.Value / 100
        Label_currentValue.Text = myTrackBarOpacity.Value & "%"
    End Sub

    ''' <summary>
    ''' Only resets the controls; nothing is saved until Apply, which each change here enables. The
    ''' language follows the installed Windows UI culture, French or else English.
    ''' </summary>
    Private Sub Btn_default_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_default.Click

        'Langue
        Select Case My.Computer.Info.InstalledUICulture.TwoLetterISOLanguageName
            Case "fr"
                ComboBox_lang.Text = "Français"
            Case Else
                ComboBox_lang.Text = "English"
        End Select

        'Répertoire
        RadioBtn_currentUser.Checked = True

        'WA Start
        CheckBox_winAutoStart.Checked = False

        'Cache au lancement 
        CheckBox_hideCounterStartRecord.Checked = False

        'Opacity
        myTrackBarOpacity.Value = 100
    End Sub

    Private Sub Btn_apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_apply.Click

        'Projects settings modifications

        Dim sProjectsFolderTempo As String
        Dim sOldProjectsFolder As String

        'Save lang
        Dim oldUserLang As CultureInfo = My.Settings.userLang

        ' The first two letters pick the culture: "Français" gives "fr" and fr-FR, and "English"
        ' gives "en" and falls to en-US.
        Dim langCmboBox As String = ComboBox_lang.Text.Substring(0, 2).ToLower

        Select Case langCmboBox
            Case "de"
                My.Settings.userLang = New System.Globalization.CultureInfo("de-DE")
            Case "es"
                My.Settings.userLang = New System.Globalization.CultureInfo("es-ES")
            Case "fr"
                My.Settings.userLang = New System.Globalization.CultureInfo("fr-FR")
            Case Else
                My.Settings.userLang = New System.Globalization.CultureInfo("en-US")
        End Select

        ' The language is saved at once; the restart path saves the rest before it turns off the
        ' final save.
        My.Settings.Save()

        'hide counter at start
        My.Settings.hideCounterStartRecord = CheckBox_hideCounterStartRecord.CheckState

        My.Settings.iCounterOpacity = myTrackBarOpacity.Value

        ' Kept so the project list is reloaded at the end only when the folder really changed.
        sOldProjectsFolder = My.Settings.sProjectsFolder

        Try
            Dim dotDecimalCulture As CultureInfo = CultureInfo.InvariantCulture.Clone
            dotDecimalCulture.NumberFormat.NumberDecimalSeparator = "."

            Dim myOSVersion As String
            ' Takes major.minor from the OS version, e.g. "6.1.7601..." gives "6.1", parsed with a
            ' dot separator whatever the user culture is.
            myOSVersion = My.Computer.Info.OSVersion.Substring(0, 3)
            ' The Double goes back into a String in the current culture, which CDbl below reads in
            ' that same culture.
            myOSVersion = Convert.ToDouble(myOSVersion, dotDecimalCulture)

            ' The helper runs only when auto-start or the all-users choice changed;
            ' cmdSettingsArguments is evaluated again for its arguments.
            If Not (cmdSettingsArguments() = Nothing) Then
                Dim startInfos As New ProcessStartInfo
                startInfos.UseShellExecute = True
                ' Version 5.1 runs the helper plainly, while 6.0 and up ask for elevation through
                ' runas. Declining that prompt throws, so the Catch below reports it and the
                ' folder change is skipped.
                If CDbl(myOSVersion) > 5.1 Then startInfos.Verb = "runas"
                startInfos.FileName = My.Application.Info.DirectoryPath & "\WorkingTime_settings.exe"
                startInfos.WindowStyle = ProcessWindowStyle.Hidden
                startInfos.Arguments = cmdSettingsArguments()
                Process.Start(startInfos)
            End If

            Select Case True
                Case RadioBtn_currentUser.Checked
                    sProjectsFolderTempo = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData.ToString
                Case RadioBtn_allUser.Checked
                    sProjectsFolderTempo = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData.ToString
            End Select

            ' Same version-folder trim as in Load.
            sProjectsFolderTempo = sProjectsFolderTempo.Remove(sProjectsFolderTempo.Length - My.Application.Info.Version.ToString.Length) & _
                                                           "Projects\"

            If Not My.Settings.sProjectsFolder = sProjectsFolderTempo Then

                ' Reached only when the chosen folder differs from the saved one.
                Dialog_settingsPrjFolderOptions.ShowDialog()

                If Not dialogFolderResult = Dialog_settingsPrjFolderOptions.Result.Cancel Then

                    Dim pBarInteractionUser As New ProgressBar
                    pBarInteractionUser.Size = New Size(425, 20)
                    pBarInteractionUser.Location = New Point(20, 35)
                    ' The bar counts the files in the old folder; the progress window appears only
                    ' above 50 files and steps only while it is visible.
                    pBarInteractionUser.Maximum = My.Computer.FileSystem.GetFiles(My.Settings.sProjectsFolder).Count
                    pBarInteractionUser.Step = 1

                    Dim formInteractionUser As New Form
                    formInteractionUser.Text = My.Application.Info.Title
                    formInteractionUser.FormBorderStyle = FormBorderStyle.FixedDialog
                    formInteractionUser.ControlBox = False
                    formInteractionUser.Size = New Size(470, 125)
                    formInteractionUser.StartPosition = FormStartPosition.Manual
                    formInteractionUser.Location = New Point(Me.Location.X + 18, Me.Location.Y + 115)

                    formInteractionUser.Controls.Add(pBarInteractionUser)
                    formInteractionUser.TopMost = True

                    If My.Computer.FileSystem.GetFiles(My.Settings.sProjectsFolder).Count > 50 Then
                        formInteractionUser.Show()
                    End If

                    For Each fileProjects As FileInfo In My.Computer.FileSystem.GetDirectoryInfo(My.Settings.sProjectsFolder).GetFiles

                        'Pour copier un fichier en préservant date de dernière modif.:
                        'Utiliser FileInfo ne contiens pas la methode pour copier un fichier
                        'Donc on utilise la methode FileSystem.CopyFile pour créer et recopier contenue fichier
                        'Ensuite DestinationFile = FileSystem.GetFileInfo(path & fileToCopy.Name)
                        'Enfin paramétrer variable datedeCrea et dernierModif (ou date d'accès) puis les appliquer à FileInfo

                        If dialogFolderResult = Dialog_settingsPrjFolderOptions.Result.Move _
                        Or dialogFolderResult = Dialog_settingsPrjFolderOptions.Result.Copy Then 'Else for delete files code at the end

                            ' CopyFile gives the copy new times, so the original's creation and
                            ' last write times are captured here and set on the copy.
                            Dim fileCreationTime As DateTime = fileProjects.CreationTime
                            Dim fileLastWriteTime As DateTime = fileProjects.LastWriteTime


                            ' AllDialogs lets the shell show progress and overwrite prompts; with
                            ' DoNothing, a cancel there does not throw.
                            FileIO.FileSystem.CopyFile(fileProjects.FullName, _
                                                            sProjectsFolderTempo & fileProjects.Name, _
                                                            FileIO.UIOption.AllDialogs, _
                                                            FileIO.UICancelOption.DoNothing)

                            Dim copiedFile As FileInfo
                            copiedFile = My.Computer.FileSystem.GetFileInfo(sProjectsFolderTempo & fileProjects.Name)
                            copiedFile.CreationTime = fileCreationTime
                            copiedFile.LastWriteTime = fileLastWriteTime

                        End If

                        If formInteractionUser.Visible Then pBarInteractionUser.PerformStep()

                    Next fileProjects

                    ' Move deletes the old folder and all its contents only after every copy. Copy
                    ' keeps it, and any other non-Cancel result switches the folder without
                    ' touching files.
                    If dialogFolderResult = Dialog_settingsPrjFolderOptions.Result.Move Then
                        My.Computer.FileSystem.DeleteDirectory(My.Settings.sProjectsFolder, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    End If

                    If formInteractionUser.Visible Then formInteractionUser.Close()

                    ' Stored only if the loop finished; an exception skips this and goes to the
                    ' message box.
                    My.Settings.sProjectsFolder = sProjectsFolderTempo

                End If

            End If

        Catch ex As Exception
            ' The error is shown and Apply carries on with the language check and the final save.
            MsgBox(ex.Message)
        End Try


        ' Compares culture names, e.g. en-US against fr-FR.
        If Not My.Settings.userLang.ToString = oldUserLang.ToString Then
            If MessageBox.Show(My.Application.Info.Title & " " & My.Resources.msgNewSettings_1 & _
                           vbNewLine & My.Resources.msgNewSettings_2, _
                           My.Application.Info.Title, _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question) _
                           = Windows.Forms.DialogResult.Yes Then

                ' Everything set above is saved now; this stops the save at the end of this method
                ' and on exit before the restart.
                My.Settings.Save()
                My.Application.SaveMySettingsOnExit = False
                Me.Close()
                ' The new instance starts with the language that was just saved.
                Application.Restart()
            End If
        Else
            ' Reached only when the language is unchanged; after a declined restart Apply stays
            ' enabled.
            Btn_apply.Enabled = False
        End If

        'Reload projectlist if the root of project files has been changed

        If Not My.Settings.sProjectsFolder = sOldProjectsFolder Then Projects.getProjectsInfos()

        ' Skipped after the restart path turned off saving on exit.
        If My.Application.SaveMySettingsOnExit Then My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Any change, including one made in code by Load or Default, enables Apply. Under Mono, picking
    ''' a language raises SelectedIndexChanged but no TextChanged.
    ''' </summary>
    Private Sub Btn_apply_Enabled(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles myTrackBarOpacity.ValueChanged, RadioBtn_currentUser.CheckedChanged, RadioBtn_allUser.CheckedChanged, ComboBox_lang.TextChanged, ComboBox_lang.SelectedIndexChanged, CheckBox_winAutoStart.CheckedChanged, CheckBox_hideCounterStartRecord.CheckedChanged
        Btn_apply.Enabled = True
    End Sub

    Private Sub Btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_OK.Click
        ' OK applies only pending changes, then closes.
        If Btn_apply.Enabled = True Then Btn_apply.PerformClick()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Edits that were not applied are dropped; the saved settings stay as they were.
    ''' </summary>
    Private Sub Btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_cancel.Click
        Me.Close()
    End Sub

    Private Sub Form_settings_FormClosing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosing
        ' Hidden rather than closed, so Shown can bring the preview back.
        Form_fakeCounter.Visible = False
    End Sub

End Class
