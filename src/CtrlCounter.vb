Public Class CtrlCounter
    Private counterInProgress As Boolean

    Private sPathFile As String
    Private tsOldTotalTime As TimeSpan
    Private dWorkStartTime As Date

#Region "myTimer"
    Private Sub myTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles myTimer.Tick
        ' Values derive from dWorkStartTime, not from counting ticks, so ticks skipped while the
        ' form is hidden cause no drift.
        If Form_counter.Visible() = True Then
            'Calculates the difference between the time the timer started for the last time and time now (resolution in seconds)
            Dim nbrSecWork As Integer = 0
            Try
                ' DateDiff returns a Long, and CInt fails past the Integer range. Any failure
                ' shows zero seconds.
                nbrSecWork = CInt(DateDiff(DateInterval.Second, dWorkStartTime, Now(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
            Catch ex As Exception
                nbrSecWork = 0
            End Try

            'Write in totalTime the sum of the old time plus the new one or only dsplays the initial text if the project is new
            If Label_workTotal.Name = My.Resources.sNewProjectForZeroTime Then
                Label_workTotal.Text = "00:00:00"
            Else
                ' The total shown is the stored total plus the live session. For example, 3600 s
                ' stored and 125 s running give "01:02:05".
                Label_workTotal.Text = LabelTimeStringFormat(tsOldTotalTime.TotalSeconds + nbrSecWork)
            End If
            'Write in lastTime the new time
            Label_workLast.Text = LabelTimeStringFormat(nbrSecWork)
        End If
    End Sub

    'This function does an arithmetic operation who allows to display in the form '00:00:00'
    Friend Shared Function LabelTimeStringFormat(ByVal SECONDES As Double) As String
        Dim hours As Double
        Dim minutes As Double

        Dim ts As TimeSpan = TimeSpan.FromSeconds(SECONDES)

        ' Hours come from TotalHours, not Hours, so they do not wrap at a day: 90000 s shows
        ' "25:00:00".
        hours = Math.Floor(ts.TotalHours)
        minutes = ts.Minutes
        Dim seconds As Double = ts.Seconds

        Return String.Format("{0}:{1}:{2}", hours.ToString("00"), minutes.ToString("00"), seconds.ToString("00"))
    End Function

    'Saves the running time (timerCounter) in tempo file as new value (difference from previous onw and total time)
    Private Sub SaveTimeProject(ByVal projectName As String)
        'Calculates the difference between the time the timer started for the last time and time now (resolution in seconds)
        Dim nbrSecWork As Integer = 0
        Try
            nbrSecWork = CInt(DateDiff(DateInterval.Second, dWorkStartTime, Now(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
        Catch ex As Exception
            nbrSecWork = 0
        End Try

        'Opens the file to append the value
        Dim streamwriter_file As New System.IO.StreamWriter(sPathFile, True)
        ' One line per session, holding only its seconds.
        streamwriter_file.WriteLine(nbrSecWork)
        streamwriter_file.Close()
        streamwriter_file.Dispose()

    End Sub
#End Region

#Region "CounterTracker"

    'Creates a new instance of a project tracker
    Private Sub Ctrl_counter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = SystemColors.Window

        ' Children stay hidden until the first Paint shows them again.
        For i As Integer = 0 To Me.Controls.Count - 1
            Me.Controls(i).Visible = False
        Next
    End Sub

    'Displays all project tracker information
    Private Sub Ctrl_counter_Paint(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Paint
        ' This runs on every repaint, so the children are set visible each time the control
        ' paints.
        For i As Integer = 0 To Me.Controls.Count - 1
            Me.Controls(i).Visible = True
        Next
    End Sub

    Private Sub Btn_StartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_StartStop.Click

        Dim pos As Integer
        Dim i As Integer
        ' pos keeps the last match and stays 0 when no entry has this control's name.
        For i = 0 To Projects.projectsCounter.Count - 1
            If Projects.projectsCounter(i).sName = Me.Name Then
                pos = i
            End If
        Next

        Select Case counterInProgress
            Case False
                counterInProgress = True
                ToolTipInfo.Active = True
                Btn_StartStop.BackgroundImage = My.Resources.imgBtn_counterStart

                Form_counter.Icon = My.Resources.icon_start
                Form_counter.myNotifyIcon.Icon = My.Resources.icon_start
                Form_counter.myNotifyIcon.Text = My.Application.Info.Title & " " & My.Resources.msgIconWorking
                'Update the image in the dgrid to show which project is running
                Dim myRow As DataGridViewRow
                For Each myRow In Form_projectManager.DgridView_projects.Rows
                    If myRow.Cells(4).Value = Me.Name Then
                        myRow.Cells(3).Value = My.Resources.img_start
                    End If
                Next

                Dim j As Integer
                ' This must run before the timer starts and before the file time is set, as both
                ' read sPathFile and tsOldTotalTime. If no file matches, the previous values stay.
                For j = 0 To Projects.projectsFile.Length - 1
                    If Projects.projectsFile(j).sName = Me.Name Then
                        sPathFile = Projects.projectsFile(j).sFullName
                   
                        tsOldTotalTime = Projects.projectsFile(j).tsTotalTimeOfWork
                    End If
                Next

                'Saves the time of start
                dWorkStartTime = DateTime.Now

                myTimer.Start()

                ' Setting LastWriteTime needs the file to exist at sPathFile.
                My.Computer.FileSystem.GetFileInfo(sPathFile).LastWriteTime = dWorkStartTime

                Dim k As Integer
                For k = 0 To Form_projectManager.DgridView_projects.RowCount - 1
                    If Form_projectManager.DgridView_projects.Item(4, k).Value = Projects.projectsCounter(pos).sName Then
                        Form_projectManager.DgridView_projects.Item(7, k).Value = dWorkStartTime
                    End If

                Next
               
                Dim structCounter As Projects.structureRun
                structCounter.sName = Me.Name
                structCounter.image = My.Resources.img_start
                ' A non-zero date here marks this counter as running for the icon check done on
                ' stop.
                structCounter.workStartTime = Now
                Projects.projectsCounter(pos) = structCounter

                'hides the form counter
                If My.Settings.hideCounterStartRecord = True Then
                    Form_counter.Visible = False
                End If

            Case True
                counterInProgress = False
                ToolTipInfo.Active = False
                Btn_StartStop.BackgroundImage = My.Resources.imgBtn_counterStop
                myTimer.Stop()

                ' -------------- SAVE in the projectfile the time, date and duration of the working session ----------------

                If sender.name = Btn_StartStop.Name Then
                    ' Only a real Start/Stop click, or PerformClick when closing, appends the
                    ' session. The reset panel calls this handler with its own button as sender,
                    ' so the session is discarded.
                    SaveTimeProject(Projects.projectsCounter(pos).sName)
                Else
                    ' Reset path: nothing is written, and the total label goes back to the stored
                    ' total in grid column 6.
                    Dim r As Integer
                    For r = 0 To Form_projectManager.DgridView_projects.RowCount - 1
                        If Form_projectManager.DgridView_projects.Rows(r).Cells(4).Value = Me.Name Then
                            Label_workTotal.Text = CStr(Form_projectManager.DgridView_projects.Rows(r).Cells(6).Value)
                            Exit For
                        End If
                    Next
                End If
                Label_workLast.Text = "00:00:00"

                Dim structCounter As Projects.structureRun

                structCounter.sName = Me.Name
                structCounter.image = My.Resources.img_stop
                ' Nothing gives the zero date that the icon check below reads as stopped.
                structCounter.workStartTime = Nothing
                Projects.projectsCounter(pos) = structCounter

                'update file work time
                Projects.updateTimesOneProject(Projects.projectsCounter(pos).sName)

                Dim j As Integer
                For j = 0 To Projects.projectsCounter.Count - 1
                    ' A stopped counter holds a zero date, whose OA date is 0, so the start icon
                    ' stays while any other counter still runs. With an empty list the icons are
                    ' left as they are.
                    If Projects.projectsCounter(j).workStartTime.ToOADate > 0 Then
                        Form_counter.Icon = My.Resources.icon_start
                        Form_counter.myNotifyIcon.Icon = My.Resources.icon_start
                        Form_counter.myNotifyIcon.Text = My.Application.Info.Title & " " & My.Resources.msgIconWorking
                        Exit For
                    Else
                        Form_counter.Icon = My.Resources.icon_stop
                        Form_counter.myNotifyIcon.Icon = My.Resources.icon_stop
                        Form_counter.myNotifyIcon.Text = My.Application.Info.Title
                    End If
                Next

        End Select
        Me.myToolTitleBar.Focus()    'to avoid the border can not be seen - need to click on the control before deleting it

    End Sub

#End Region

#Region "Contol Buttons to set new value "
    Private WithEvents msgBtnReset As New System.Windows.Forms.Button
    Private WithEvents msgBtnCancel As New System.Windows.Forms.Button
    Private WithEvents msgPanel As New System.Windows.Forms.Panel
    Private ToolTipInfo As New ToolTip

    Private Sub ResetPanel() Handles MyBase.Load

        Dim newfont As New Font(Me.Font.FontFamily, 12, Me.Font.Style, GraphicsUnit.Point)

        ' Any language other than these falls back to English.
        Select Case My.Settings.userLang.TwoLetterISOLanguageName
            Case "de"
                msgBtnReset.Text = "Zurücksetzen"
                msgBtnCancel.Text = "Abbrechen"
                ToolTipInfo.SetToolTip(Btn_StartStop, "Rechts klicken auf den Zähler zurücksetzen...")

            Case "es"
                msgBtnReset.Text = "Restablecer"
                msgBtnCancel.Text = "Cancelar"
                ToolTipInfo.SetToolTip(Btn_StartStop, "Haga clic derecho para restablecer el contador...")

            Case "fr"
                msgBtnReset.Text = "Réinitialiser"
                msgBtnCancel.Text = "Annuler"
                ToolTipInfo.SetToolTip(Btn_StartStop, "Clic droit pour réinitialiser le compteur...")

            Case Else
                msgBtnReset.Text = "RESET"
                msgBtnCancel.Text = "Cancel"
                ToolTipInfo.SetToolTip(Btn_StartStop, "Right click to reset the counter...")
        End Select

        ' The right-click hint stays off until a session starts. The reset panel also opens only
        ' while running.
        ToolTipInfo.Active = False
        ToolTipInfo.ReshowDelay = 500

        ' Sizes come from the control's size at Load, so later resizing does not move the panel or
        ' its buttons.
        msgPanel.Size = New Size(Me.Width, Me.Height - myToolTitleBar.Height)
        msgPanel.Location = New Point(0, myToolTitleBar.Height)

        msgBtnReset.Font = newfont
        msgBtnReset.FlatStyle = FlatStyle.System
        msgBtnReset.Size = New System.Drawing.Size(92, 50)
        msgBtnReset.Location = New Point(5, msgPanel.Height - msgBtnReset.Height - 14)

        msgBtnCancel.Font = newfont
        msgBtnCancel.FlatStyle = FlatStyle.System
        msgBtnCancel.Size = New Size(187, 50)
        ' This uses the reset button's height so both buttons sit on the same row, 14 px above the
        ' panel bottom.
        msgBtnCancel.Location = New Point(msgPanel.Width - msgBtnCancel.Width - 5, msgPanel.Height - msgBtnReset.Height - 14)

        msgPanel.Controls.Add(msgBtnReset)
        msgPanel.Controls.Add(msgBtnCancel)
    End Sub

    Private Sub Btn_StartStop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btn_StartStop.MouseDown
        If counterInProgress = True And e.Button = MouseButtons.Right Then
            Me.Controls.Add(msgPanel)
            msgPanel.BringToFront()
        End If
    End Sub

    Private Sub msgBtnReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msgBtnReset.Click
        ' The panel goes first: under Mono, removing it after the stop path has moved the focus
        ' throws. The reset button is passed as sender, which makes the stop path skip saving.
        Me.Controls.Remove(msgPanel)
        Btn_StartStop_Click(sender, e)
    End Sub

    Private Sub msgBtnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles msgBtnCancel.Click
        Me.Controls.Remove(msgPanel)
    End Sub

#End Region

#Region "Closing project tracker"
    Private Sub ToolBtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBtnClose.Click
        'Stop the counter if it is running
        If counterInProgress = True Then
            ' The click is raised with this button as sender, so the running session is saved
            ' before closing.
            Btn_StartStop.PerformClick()
        End If

        'remove the project from project counter
        Dim i As Integer
        For i = 0 To Projects.projectsCounter.Count - 1
            If Projects.projectsCounter(i).sName = Me.Name Then
                Projects.projectsCounter.RemoveAt(i)
                Exit For
            End If
        Next

        'update the DataGdridView in the project manager
        For Each projectRow As DataGridViewRow In Form_projectManager.DgridView_projects.Rows
            If projectRow.Cells(4).Value = Me.Name Then
                projectRow.Cells(0).Value = False    'uncheck box and start time
                projectRow.Cells(3).Value = My.Resources.img_stopBg
                If projectRow.Selected Then
                    projectRow.Selected = False
                End If
            End If
        Next

        'remove the project counter from form_projectmanager and terminate this instance
        Me.Dispose()
    End Sub
#End Region
End Class
