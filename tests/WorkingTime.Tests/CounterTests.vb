Imports WorkingTime.My

Public Class CounterTests
    ''' <summary>
    ''' A group line and one session of an hour. The counter's total therefore starts at 01:00:00,
    ''' and Sessions skips exactly these two lines.
    ''' </summary>
    Private Const Alpha As String = "Default" & vbLf & "3600" & vbLf

    Private Shared ReadOnly Property Window As WorkingTime.Form_counter
        Get
            ' This is the default instance that the program itself uses, so the test sees the
            ' changes the program makes.
            Return MyProject.Forms.Form_counter
        End Get
    End Property

    ''' <summary>The sessions after the one Alpha starts with.</summary>
    Private Shared Function Sessions(ByVal folder As String) As String()
        Return File.ReadAllLines(folder & "Alpha.proj").Skip(2).ToArray()
    End Function

    <Fact>
    Public Sub Session_StartRunsAndStopAppendsItsSecondsToTheProject()
        Run(Sub()
                Dim folder As String = StartProgram("Alpha", Alpha)
                Dim counter As WorkingTime.CtrlCounter = OpenCounter("Alpha")
                counter.Btn_StartStop.PerformClick()
                Assert.Equal(ColourOf(Resources.img_start), ColourOf(RowOf("Alpha").Cells(3).Value))
                ' Starting a session moves the row's date column to now.
                Assert.InRange(CDate(RowOf("Alpha").Cells(7).Value), Now.AddSeconds(-2), Now)
                Assert.Equal(MyProject.Application.Info.Title & " " & Resources.msgIconWorking, Window.myNotifyIcon.Text)
                Pump(1300)
                ' After about 1.3 s, the last session shows one or two seconds. The total differs
                ' from it only in the hour field: 00:00:01 gives 01:00:01.
                Assert.Matches("^00:00:0[12]$", counter.Label_workLast.Text)
                Assert.Equal("01" & counter.Label_workLast.Text.Substring(2), counter.Label_workTotal.Text)

                counter.Btn_StartStop.PerformClick()
                ' Stopping the counter appends the session's seconds to Alpha.proj as a new line.
                Dim seconds As Integer = CInt(Sessions(folder).Last())
                Assert.InRange(seconds, 1, 2)
                Assert.Equal(2, RowOf("Alpha").Cells(2).Value)
                ' The row is rebuilt from the file, so a 2-second session gives 00:00:02 as the
                ' last session and 01:00:02 as the total.
                Assert.Equal("00:00:0" & seconds, RowOf("Alpha").Cells(5).Value)
                Assert.Equal("01:00:0" & seconds, RowOf("Alpha").Cells(6).Value)
                Assert.Equal(ColourOf(Resources.img_stop), ColourOf(RowOf("Alpha").Cells(3).Value))
                Assert.Equal(MyProject.Application.Info.Title, Window.myNotifyIcon.Text)
                Assert.Equal(TimeSpan.FromSeconds(3600 + seconds), WorkingTime.Projects.projectsFile.Single().tsTotalTimeOfWork)
            End Sub)
    End Sub

    <Fact>
    Public Sub RightClick_ResetDropsTheSessionAndCancelKeepsItRunning()
        Run(Sub()
                Dim folder As String = StartProgram("Alpha", Alpha)
                Dim counter As WorkingTime.CtrlCounter = OpenCounter("Alpha")
                ' msgPanel is the confirmation panel that a right click on the start/stop button
                ' adds to the counter.
                Dim panel As Panel = CType(Member(counter, "msgPanel"), Panel)
                counter.Btn_StartStop.PerformClick()
                Pump(1100)
                ' Cancel comes first while the session runs, so the row must keep its start image.
                ' Reset then drops the running session.
                For Each choice As String In {"msgBtnCancel", "msgBtnReset"}
                    CallPrivate(counter, "Btn_StartStop_MouseDown", counter.Btn_StartStop, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                    Pump()
                    Assert.True(counter.Controls.Contains(panel))
                    CType(Member(counter, choice), Button).PerformClick()
                    Pump()
                    Assert.False(counter.Controls.Contains(panel))
                    If choice = "msgBtnCancel" Then Assert.Equal(ColourOf(Resources.img_start), ColourOf(RowOf("Alpha").Cells(3).Value))
                Next
                ' Reset writes no session line, and the total stays at the stored hour.
                Assert.Empty(Sessions(folder))
                Assert.Equal("01:00:00", counter.Label_workTotal.Text)
                Assert.Equal(ColourOf(Resources.img_stop), ColourOf(RowOf("Alpha").Cells(3).Value))
            End Sub)
    End Sub

    <Fact>
    Public Sub CloseBox_AsksWhileRunning_NoKeepsRunning_YesStopsSavesAndCloses()
        Run(Sub()
                Dim folder As String = StartProgram("Alpha", Alpha)
                OpenCounter("Alpha").Btn_StartStop.PerformClick()
                Pump(1100)
                ' question() gives the text of the message box that was answered.
                Dim question As Func(Of String) = AnswerNextMessage(DialogResult.No)
                Window.Close()
                ' The resource marks the line break with "@", and the message shows it as a CRLF.
                Dim parts() As String = Resources.msgCounter_CloseInProgress.Split("@"c)
                Assert.Equal(parts(0) & vbCrLf & parts(1), question())
                ' Answering No keeps the window open and the session running, and nothing is
                ' written.
                Assert.True(Window.Visible)
                Assert.Empty(Sessions(folder))
                Assert.Equal(ColourOf(Resources.img_start), ColourOf(RowOf("Alpha").Cells(3).Value))

                AnswerNextMessage(DialogResult.Yes)
                Window.Close()
                Pump()
                ' Answering Yes saves the run as one session and closes the window. It also
                ' empties projectsCounter, so the row loses its tick and gets the background stop
                ' image.
                Assert.Single(Sessions(folder))
                Assert.Empty(WorkingTime.Projects.projectsCounter)
                Assert.Equal(False, RowOf("Alpha").Cells(0).Value)
                Assert.Equal(ColourOf(Resources.img_stopBg), ColourOf(RowOf("Alpha").Cells(3).Value))
            End Sub)
    End Sub

    <Fact>
    Public Sub Tray_ClickHidesAndShows_MenuStartsAndStopsAll()
        Run(Sub()
                Dim folder As String = StartProgram("Alpha", Alpha)
                OpenCounter("Alpha")
                Dim leftClick As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
                ' Each left click on the tray icon toggles the window's visibility.
                Window.myNotifyIcon_MouseClick(Window.myNotifyIcon, leftClick)
                Assert.False(Window.Visible)
                Window.myNotifyIcon_MouseClick(Window.myNotifyIcon, leftClick)
                Pump()
                Assert.True(Window.Visible)

                Window.ToolMenuItem_allStart.PerformClick()
                ' A zero workStartTime marks a stopped counter, so a non-zero one shows that the
                ' menu started it.
                Assert.NotEqual(Date.MinValue, WorkingTime.Projects.projectsCounter.Single().workStartTime)
                Pump(1100)
                Window.ToolMenuItem_allStop.PerformClick()
                Assert.Equal(Date.MinValue, WorkingTime.Projects.projectsCounter.Single().workStartTime)
                ' Stop all saves the run as one session line.
                Assert.Single(Sessions(folder))
            End Sub)
    End Sub

    <Fact>
    Public Sub CloseButton_TakesTheLastCounterOffTheList()
        Run(Sub()
                ' Beta's file holds only its group line, so it has no sessions.
                StartProgram("Alpha", Alpha, "Beta", "<noGroup>" & vbLf)
                OpenCounter("Alpha")
                ' A second counter as the PRO version adds it: only then does a close button show.
                RowOf("Beta").Cells(0).Value = True
                Dim beta As New WorkingTime.CtrlCounter With {.Name = "Beta"}
                ' The control is added after its row is ticked, in the same way that
                ' ToolBtn_counter adds one.
                Window.myFlowPanel.Controls.Add(beta)
                Pump()
                beta.ToolBtnClose.PerformClick()
                Pump()
                ' Closing Beta removes only its entry from projectsCounter and unticks its row.
                Assert.Equal({"Alpha"}, WorkingTime.Projects.projectsCounter.Select(Function(c) c.sName))
                Assert.Equal(False, RowOf("Beta").Cells(0).Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub HideAtStart_HidesTheCounterWindowWhenASessionStarts()
        Run(Sub()
                StartProgram("Alpha", Alpha)
                ' The setting is changed after start-up; the window still hides once the session
                ' starts.
                MySettings.Default.hideCounterStartRecord = True
                OpenCounter("Alpha").Btn_StartStop.PerformClick()
                Assert.False(Window.Visible)
            End Sub)
    End Sub

End Class
