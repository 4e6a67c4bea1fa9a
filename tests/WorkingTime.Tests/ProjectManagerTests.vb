Imports WorkingTime.My

Public Class ProjectManagerTests
    ''' <summary>
    ''' Sessions of 90000, 3600 and 125 seconds total 93725 s. The total shows as 26:02:05, with
    ''' hours past 24, and the last session as 00:02:05.
    ''' </summary>
    Private Const Alpha As String = "Default" & vbLf & "90000" & vbLf & "3600" & vbLf & "125" & vbLf

    Private Shared ReadOnly Property Manager As WorkingTime.Form_projectManager
        Get
            Return MyProject.Forms.Form_projectManager
        End Get
    End Property

    <Fact>
    Public Sub Start_ListsEveryProjectWithItsTotals()
        Run(Sub()
                ' Beta's file holds only the no-group marker line.
                Dim folder As String = StartProgram("Alpha", Alpha, "Beta", "<noGroup>" & vbLf)
                Assert.Equal(2, Grid.Rows.Count)
                With RowOf("Alpha")
                    Assert.Equal(False, .Cells(0).Value)
                    Assert.Equal("Default", .Cells(1).Value)
                    Assert.Equal(3, .Cells(2).Value)
                    Assert.Equal(ColourOf(Resources.img_stopBg), ColourOf(.Cells(3).Value))
                    Assert.Equal("00:02:05", .Cells(5).Value)
                    Assert.Equal("26:02:05", .Cells(6).Value)
                    ' Cell 7 is the file's last write time, not a stored date.
                    Assert.Equal(File.GetLastWriteTime(folder & "Alpha.proj"), .Cells(7).Value)
                End With
                With RowOf("Beta")
                    ' The <noGroup> line shows as an empty group. With no session lines, the total
                    ' cell gets the new-project text instead of a time.
                    Assert.Equal("", .Cells(1).Value)
                    Assert.Equal(0, .Cells(2).Value)
                    Assert.Equal(Resources.sNewProjectForZeroTime, .Cells(6).Value)
                End With
            End Sub)
    End Sub

    <Fact>
    Public Sub FirstStart_SetsAndCreatesThePerUserProjectsFolder()
        Run(Sub()
                StartProgram()
                Dim userData As String = MyProject.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
                Dim expected As String = userData.Remove(userData.Length - MyProject.Application.Info.Version.ToString.Length) & "Projects\"
                ' Other tests leave project files there; a first start finds no folder.
                If Directory.Exists(expected) Then Directory.Delete(expected, True)
                ' Disposing makes the next Show create a fresh default form, whose Load runs again
                ' with the cleared setting.
                Manager.Dispose()
                MySettings.Default.sProjectsFolder = ""
                Manager.Show()
                Pump()
                Assert.Equal(expected, MySettings.Default.sProjectsFolder)
                Assert.True(Directory.Exists(expected))
                ' The new folder is empty, so the grid has no rows.
                Assert.Equal(0, Grid.Rows.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewProject_WritesTheGroupLineAndListsIt()
        Run(Sub()
                Dim folder As String = StartProgram("Alpha", Alpha)
                OnNextDialog(Sub(f)
                                 Dim dialog As WorkingTime.Dialog_projectName = CType(f, WorkingTime.Dialog_projectName)
                                 ' The group list starts with the no-group entry and then each
                                 ' colour profile name.
                                 Assert.Equal({"(no group)", "Default"}, dialog.CmbBox_group.Items.Cast(Of String))
                                 dialog.TB_projectName.Text = "Gamma"
                                 dialog.CmbBox_group.SelectedItem = "Default"
                                 dialog.Btn_OK.PerformClick()
                             End Sub)
                Manager.ToolBtn_newProject.PerformClick()
                ' A new project file holds only its group line, ending in the platform newline.
                Assert.Equal("Default" & Environment.NewLine, File.ReadAllText(folder & "Gamma.proj"))
                Assert.Equal("Default", RowOf("Gamma").Cells(1).Value)
                Assert.Equal(2, Grid.Rows.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub NewProject_RefusesForbiddenCharactersAnEmptyAndAnExistingName()
        Run(Sub()
                Dim folder As String = StartProgram("Alpha", Alpha)
                Dim messages As New List(Of String)
                OnNextDialog(Sub(f)
                                 Dim dialog As WorkingTime.Dialog_projectName = CType(f, WorkingTime.Dialog_projectName)
                                 For Each typed As Char In "a*/\:?""<>|"
                                     Dim key As New KeyPressEventArgs(typed)
                                     CallPrivate(dialog, "TB_projectName_KeyPress", dialog.TB_projectName, key)
                                     ' Forbidden file-name characters are swallowed by setting
                                     ' KeyChar to zero, while a letter passes.
                                     Assert.Equal(If(typed = "a"c, "a"c, ChrW(0)), key.KeyChar)
                                 Next
                                 ' Also a name in another letter case, and one pasted with a forbidden character.
                                 For Each name As String In {"", "Alpha", "alpha", "Al*pha"}
                                     dialog.TB_projectName.Text = name
                                     ' Each OK press answers one message box, and its text is
                                     ' collected.
                                     Dim message As Func(Of String) = AnswerNextMessage(DialogResult.OK)
                                     dialog.Btn_OK.PerformClick()
                                     messages.Add(message())
                                 Next
                                 dialog.Btn_cancel.PerformClick()
                             End Sub)
                Manager.ToolBtn_newProject.PerformClick()
                ' An empty name gets its own message. An existing name in either case, and a
                ' pasted forbidden character, share the not-valid message.
                Assert.Equal({Resources.msgNewNameIsNothing, Resources.msgNewNameIsNotValid, Resources.msgNewNameIsNotValid, Resources.msgNewNameIsNotValid}, messages)
                ' None of the attempts wrote a file.
                Assert.Equal({"Alpha.proj"}, Directory.GetFiles(folder).Select(Function(p) Path.GetFileName(p)))
            End Sub)
    End Sub

    <Fact>
    Public Sub EditProject_ChangesTheGroupAndKeepsTheFileTime()
        Run(Sub()
                Dim folder As String = StartProgram("Alpha", Alpha)
                Dim lastWorked As New Date(2020, 1, 2, 3, 4, 5)
                ' A past date lets the test tell a kept file time from a fresh write.
                File.SetLastWriteTime(folder & "Alpha.proj", lastWorked)
                SelectRow("Alpha")
                OnNextDialog(Sub(f)
                                 Dim dialog As WorkingTime.Dialog_projectName = CType(f, WorkingTime.Dialog_projectName)
                                 Assert.Equal("Alpha", dialog.TB_projectName.Text)
                                 Assert.Equal("Default", dialog.CmbBox_group.SelectedItem)
                                 ' Index 0 is the no-group entry, which is written to the file as
                                 ' <noGroup>.
                                 dialog.CmbBox_group.SelectedIndex = 0
                                 dialog.Btn_OK.PerformClick()
                             End Sub)
                Manager.ToolBtn_editProject.PerformClick()
                Assert.Equal("<noGroup>", File.ReadAllLines(folder & "Alpha.proj")(0))
                ' The three session lines survive the group change.
                Assert.Equal(4, File.ReadAllLines(folder & "Alpha.proj").Length)
                Assert.Equal(lastWorked, File.GetLastWriteTime(folder & "Alpha.proj"))
                ' The grid is reloaded after OK, so the row shows the empty group.
                Assert.Equal("", RowOf("Alpha").Cells(1).Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub EditProject_RenamesOnAChangeOfCaseOnly()
        Run(Sub()
                Dim folder As String = StartProgram("Alpha", Alpha)
                SelectRow("Alpha")
                OnNextDialog(Sub(f)
                                 ' A name that differs only in case counts as a rename, not as a
                                 ' clash with the project itself.
                                 CType(f, WorkingTime.Dialog_projectName).TB_projectName.Text = "alpha"
                                 CType(f, WorkingTime.Dialog_projectName).Btn_OK.PerformClick()
                             End Sub)
                Manager.ToolBtn_editProject.PerformClick()
                Assert.Equal({"alpha.proj"}, Directory.GetFiles(folder).Select(Function(p) Path.GetFileName(p)))
                ' The renamed file keeps its sessions, so the total is unchanged.
                Assert.Equal("26:02:05", RowOf("alpha").Cells(6).Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub Counter_OpensOneCounterAndRefusesASecondInTheStandardVersion()
        Run(Sub()
                StartProgram("Alpha", Alpha, "Beta", "<noGroup>" & vbLf)
                SelectRow("Alpha")
                Manager.ToolBtn_counter.PerformClick()
                Pump()
                Dim counterWindow As WorkingTime.Form_counter = MyProject.Forms.Form_counter
                Assert.True(counterWindow.Visible)
                ' The counter takes its name, title and total from the selected row.
                Dim counter As WorkingTime.CtrlCounter = CType(counterWindow.myFlowPanel.Controls.Cast(Of Control).Single(), WorkingTime.CtrlCounter)
                Assert.Equal("Alpha", counter.Name)
                Assert.Equal("Alpha", counter.ToolLabelTitleProject.Text)
                Assert.Equal("26:02:05", counter.Label_workTotal.Text)
                ' The row gets its tick and the stop image as the counter opens.
                Assert.Equal(True, RowOf("Alpha").Cells(0).Value)
                Assert.Equal(ColourOf(Resources.img_stop), ColourOf(RowOf("Alpha").Cells(3).Value))

                SelectRow("Beta")
                Dim refusal As Form = Nothing
                ' In the standard version a second project is refused with a dialog, which is
                ' closed through its OK button.
                OnNextDialog(Sub(f)
                                 refusal = f
                                 Assert.NotEqual("", CType(f, WorkingTime.Dialog_onlyOneCounterStandardVersion).Label_msg.Text)
                                 CType(f, WorkingTime.Dialog_onlyOneCounterStandardVersion).Btn_OK.PerformClick()
                             End Sub)
                Manager.ToolBtn_counter.PerformClick()
                Assert.IsType(Of WorkingTime.Dialog_onlyOneCounterStandardVersion)(refusal)
                ' No control was added, and Beta's row stays unticked.
                Assert.Single(counterWindow.myFlowPanel.Controls)
                Assert.Equal(False, RowOf("Beta").Cells(0).Value)

                counterWindow.Hide()
                SelectRow("Alpha")
                ' Asking again for the open project shows the hidden window without adding a
                ' second counter.
                Manager.ToolBtn_counter.PerformClick()
                Assert.True(counterWindow.Visible)
                Assert.Single(counterWindow.myFlowPanel.Controls)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReloadedList_KeepsTheRowOfAnOpenCounter()
        Run(Sub()
                StartProgram("Alpha", Alpha, "Beta", "<noGroup>" & vbLf)
                SelectRow("Alpha")
                Manager.ToolBtn_counter.PerformClick()
                Pump()
                ' Rebuilding clears every row, and showProject restores the tick and image from
                ' projectsCounter.
                WorkingTime.Projects.getProjectsInfos()
                Assert.Equal(True, RowOf("Alpha").Cells(0).Value)
                Assert.Equal(ColourOf(Resources.img_stop), ColourOf(RowOf("Alpha").Cells(3).Value))
                ' Beta has no counter, so its row is reset to unticked with the background stop
                ' image.
                Assert.Equal(False, RowOf("Beta").Cells(0).Value)
                Assert.Equal(ColourOf(Resources.img_stopBg), ColourOf(RowOf("Beta").Cells(3).Value))
            End Sub)
    End Sub

End Class
