Imports WorkingTime.My

Public Class GroupsColorTests

    ''' <summary>
    ''' Opens the group colours from the main window and hands them to act while they are shown.
    ''' </summary>
    Private Shared Sub WithGroupsColor(ByVal act As Action(Of WorkingTime.Form_groupsColor))
        ' The handler is registered before the click, because ShowDialog blocks until the form
        ' closes.
        OnNextDialog(Sub(f)
                         act(CType(f, WorkingTime.Form_groupsColor))
                         ' Closing from inside the handler lets ShowDialog return, so the caller
                         ' continues after the click.
                         CType(f, WorkingTime.Form_groupsColor).Btn_close.PerformClick()
                     End Sub)
        MyProject.Forms.Form_projectManager.ToolBtn_groupsColor.PerformClick()
    End Sub

    ''' <summary>
    ''' A click on the row of profile k, whose colours the editor then loads.
    ''' </summary>
    Private Shared Sub ClickProfile(ByVal form As WorkingTime.Form_groupsColor, ByVal k As Integer)
        Dim grid As DataGridView = form.CtrlColor_profilesManager.DgridView_colors
        ' Profile k sits at row 2k, and column 5 holds its name. Setting CurrentCell raises no
        ' CellClick, so the handler is called directly to load the colours.
        grid.CurrentCell = grid.Rows(2 * k).Cells(5)
        CallPrivate(form.CtrlColor_profilesManager, "DgridView_colors_CellClick", grid, New DataGridViewCellEventArgs(5, 2 * k))
    End Sub

    Private Shared Function Profiles() As String()
        ' Each entry reads colour@colour@colour@colour@name, with the colours stored as ToArgb
        ' integers.
        Return SettingsReport.Default.sProfilesColorsList.Cast(Of String).ToArray()
    End Function

    <Fact>
    Public Sub Profile_AddedNamedOfferedAsGroupAndDeletedAfterConfirmation()
        Run(Sub()
                StartProgram()
                ' Reset brings back the default list, a single Default entry, whatever earlier
                ' tests saved.
                SettingsReport.Default.Reset()
                Dim confirmations As New List(Of String)
                WithGroupsColor(Sub(f)
                                    Dim grid As DataGridView = f.CtrlColor_profilesManager.DgridView_colors
                                    f.Btn_saveGroup.PerformClick()
                                    ' Saving a group inserts a first row that holds the
                                    ' placeholder name and is open for editing.
                                    Assert.Equal(Resources.msgColorProfile_saveNewName, grid.Rows(0).Cells(5).Value)
                                    Assert.True(grid.IsCurrentCellInEditMode)
                                    grid.EditingControl.Text = "Mine"
                                    grid.EndEdit()
                                    ' The typed name goes first, ahead of Default, with the same
                                    ' four colours.
                                    Assert.Equal({"-16246489@-16745027@-1@-16246489@Mine", "-16246489@-16745027@-1@-16246489@Default"}, Profiles)

                                    ' Answering No to the delete confirmation keeps both profiles.
                                    Dim answer As Func(Of String) = AnswerNextMessage(DialogResult.No)
                                    CallPrivate(f, "DeleteProfileShortKey", f, New KeyEventArgs(Keys.Delete))
                                    confirmations.Add(answer())
                                    Assert.Equal(2, Profiles.Length)
                                End Sub)
                OnNextDialog(Sub(d)
                                 ' The new profile is offered as a group after the no-group entry,
                                 ' in list order.
                                 Assert.Equal({"(no group)", "Mine", "Default"}, CType(d, WorkingTime.Dialog_projectName).CmbBox_group.Items.Cast(Of String))
                                 d.Close()
                             End Sub)
                MyProject.Forms.Form_projectManager.ToolBtn_newProject.PerformClick()

                WithGroupsColor(Sub(f)
                                    ClickProfile(f, 0)
                                    ' Answering Yes deletes the clicked first profile, Mine.
                                    Dim answer As Func(Of String) = AnswerNextMessage(DialogResult.Yes)
                                    f.Btn_deleteSave.PerformClick()
                                    confirmations.Add(answer())
                                End Sub)
                ' The Delete key and the Delete button ask the same confirmation.
                Assert.Equal({Resources.msgColorProfile_confirmDelete, Resources.msgColorProfile_confirmDelete}, confirmations)
                ' Reload reads the stored settings back, which shows that the deletion was saved.
                SettingsReport.Default.Reload()
                Assert.Equal({"-16246489@-16745027@-1@-16246489@Default"}, Profiles)
            End Sub)
    End Sub

    <Fact>
    Public Sub Profile_EditedWithTheDigitBoxesAndSaved()
        Run(Sub()
                StartProgram()
                SettingsReport.Default.Reset()
                WithGroupsColor(Sub(f)
                                    ClickProfile(f, 0)
                                    ' The comment box is the white page at 80 per cent over black.
                                    Assert.Equal(Color.FromArgb(204, 204, 204), f.template_comment_Label.BackColor)
                                    ' The user-colours button shows the RGB boxes and turns Delete
                                    ' into Save.
                                    f.Btn_userGroupsColors.PerformClick()
                                    Assert.True(f.GrpB_RGB.Visible)
                                    Assert.Equal("Save", f.Btn_deleteSave.Text)

                                    For Each typed As Char In "7x"
                                        Dim key As New KeyPressEventArgs(typed)
                                        CallPrivate(f, "DigitTextBox_KeyPress", f.TB_red, key)
                                        ' The key filter lets digits through and marks any other
                                        ' key handled, so the x never reaches the box.
                                        Assert.Equal(typed = "x"c, key.Handled)
                                    Next
                                    f.TB_red.Text = "300"
                                    ' Values above 255 are clamped and the track bar follows, so
                                    ' 300 reads back as 255.
                                    Assert.Equal("255", f.TB_red.Text)
                                    Assert.Equal(255, f.TrackBarRed.Value)
                                    ' Pasted text skips the key filter.
                                    f.TB_green.Text = "2x5"
                                    ' Only the digits of the pasted text remain: 2x5 becomes 25.
                                    Assert.Equal("25", f.TB_green.Text)
                                    ' The background preview takes red and green from the boxes
                                    ' and keeps the profile's blue.
                                    Assert.Equal(Color.FromArgb(255, 25, 39).ToArgb, f.PicB_colorBackground.BackColor.ToArgb)

                                    ' Save stores the edit, hides the boxes and restores the
                                    ' Delete caption.
                                    f.Btn_deleteSave.PerformClick()
                                    Assert.False(f.GrpB_RGB.Visible)
                                    Assert.Equal("Delete", f.Btn_deleteSave.Text)
                                End Sub)
                SettingsReport.Default.Reload()
                ' Only the first colour changed, and it is stored as its ToArgb value.
                Assert.Equal({Color.FromArgb(255, 25, 39).ToArgb & "@-16745027@-1@-16246489@Default"}, Profiles)
            End Sub)
    End Sub

    <Fact>
    Public Sub History_UndoAndRedoWithTheButtonsAndTheKeys()
        Run(Sub()
                StartProgram()
                SettingsReport.Default.Reset()
                WithGroupsColor(Sub(f)
                                    ClickProfile(f, 0)
                                    f.Btn_userGroupsColors.PerformClick()
                                    f.TB_red.Text = "100"
                                    ' Releasing the red track bar records the value 100 as a
                                    ' history step.
                                    CallPrivate(f, "SaveHistory_TrackBar_MouseUp", f.TrackBarRed, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))

                                    Dim steps As New List(Of String)
                                    ' Preview steps back to the loaded red, and Next steps forward
                                    ' again. Ctrl+Z and Ctrl+Shift+Z do the same from the
                                    ' keyboard.
                                    f.Btn_preview.PerformClick()
                                    steps.Add(f.TB_red.Text)
                                    f.Btn_next.PerformClick()
                                    steps.Add(f.TB_red.Text)
                                    CallPrivate(f, "SaveHistory_Form_color_KeyDown", f, New KeyEventArgs(Keys.Z Or Keys.Control))
                                    steps.Add(f.TB_red.Text)
                                    ' The preview colour follows each step, not only the text box.
                                    Assert.Equal(8, f.PicB_colorBackground.BackColor.R)
                                    CallPrivate(f, "SaveHistory_Form_color_KeyDown", f, New KeyEventArgs(Keys.Z Or Keys.Shift Or Keys.Control))
                                    steps.Add(f.TB_red.Text)
                                    Assert.Equal({"8", "100", "8", "100"}, steps)
                                    Assert.Equal(100, f.PicB_colorBackground.BackColor.R)
                                End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub Blending_GivesTheColourAtTheOpacityOverBlack()
        Assert.Equal(Color.FromArgb(204, 204, 204), WorkingTime.Form_report.RGBalphaBlending(80, Color.White))
        ' Each channel is multiplied by opacity/100 and rounded: 10, 100, 200 at 50 per cent give
        ' 5, 50, 100.
        Assert.Equal(Color.FromArgb(5, 50, 100), WorkingTime.Form_report.RGBalphaBlending(50, Color.FromArgb(10, 100, 200)))
    End Sub

End Class
