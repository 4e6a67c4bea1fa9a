Public Class Form_counter
    ''' <summary>
    ''' Compared with the form's location in SizeChanged: a form sitting exactly at this point keeps
    ''' its place when it leaves the maximized state. Load also uses it as the location when more
    ''' than one project row is selected.
    ''' </summary>
    Dim pFormStartLocation As Point
    ''' <summary>
    ''' Width captured at load, before any resizing; FormSizeLocation adds 40 to it for the minimum
    ''' width once the counters no longer fit on screen.
    ''' </summary>
    Dim iWidthNormalFormSize As Integer
    ''' <summary>
    ''' Height of one counter row including its margin. FormSizeLocation multiplies it by the number
    ''' of counters to estimate the form height.
    ''' </summary>
    Dim iCounterHeight As Integer
    Dim iTotalProjectToOpen As Integer           'This is needed when using a second run of this form
    Private Sub Form_counter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.icon_stop
        Me.Text = My.Application.Info.Title
        ' The setting holds a percentage, so 80 gives an opacity of 0.8.
        Me.Opacity = My.Settings.iCounterOpacity / 100

        'Form is resized in the right bottom corner of the screen
        'Begin: attributes and parameters used to resized, move and locate this form
        iWidthNormalFormSize = Me.Size.Width
        ' Requires that at least one counter control is already in myFlowPanel when Load runs,
        ' because the first control is read by index.
        iCounterHeight = myFlowPanel.Controls(0).Size.Height + 6      '6 is the margin, same as the margin of the counter controls

        iTotalProjectToOpen = Form_projectManager.DgridView_projects.SelectedRows.Count
        ' With exactly one selected project the form goes to the bottom right of the working area:
        ' for a 1920x1040 area and a 300x120 form that is (1920-300-20, 1040-120-50) = (1600,
        ' 870).
        If Form_projectManager.DgridView_projects.SelectedRows.Count = 1 Then
            Me.Location = New Point(My.Computer.Screen.WorkingArea.Width - Me.Size.Width - 20, My.Computer.Screen.WorkingArea.Height - Me.Size.Height - 50)
        Else
            Me.Location = pFormStartLocation
        End If
        'End: attributes and parameters used to resized, move and locate this form
    End Sub

    ''' <summary>
    ''' Runs on every size change, including maximize, restore and minimize. First it hides every
    ''' inner control of every counter, then it switches between a full-screen scrolling layout and
    ''' a small always-on-top panel.
    ''' </summary>
    Private Sub Form_counter_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        'Inner controls are hide to avoid red lines on dock when maximize 
        For iControlCounter As Integer = 0 To myFlowPanel.Controls.Count - 1
            For iToolsCounter As Integer = 0 To myFlowPanel.Controls(iControlCounter).Controls.Count - 1
                myFlowPanel.Controls(iControlCounter).Controls(iToolsCounter).Visible = False
            Next
        Next

        ' The maximized layout gives up TopMost so that other windows can cover the full-size
        ' form. The flow panel fills the padded client area and scrolls.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.TopMost = False
            Me.FormBorderStyle = FormBorderStyle.Sizable
            Me.Padding = New Padding(51, 15, 51, 65)
            myFlowPanel.Dock = DockStyle.Fill
            myFlowPanel.AutoScroll = True
        Else
            Me.TopMost = True
            Me.FormBorderStyle = FormBorderStyle.FixedSingle
            Me.Padding = New Padding(0, 0, 0, 0)
            myFlowPanel.Dock = DockStyle.None
            myFlowPanel.AutoScroll = False
            ' When not maximized, the form snaps back to the bottom right corner unless it is
            ' exactly at pFormStartLocation.
            If Me.Location <> pFormStartLocation Then
                Me.Location = New Point(My.Computer.Screen.WorkingArea.Width - Me.Size.Width - 20, My.Computer.Screen.WorkingArea.Height - Me.Size.Height - 50)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The tray icon only becomes visible once the form has been shown for the first time.
    ''' </summary>
    Private Sub Form_counter_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        myNotifyIcon.Text = My.Application.Info.Title
        myNotifyIcon.Icon = My.Resources.icon_stop
        myNotifyIcon.Visible = True
    End Sub

    ''' <summary>
    ''' Keeps Projects.projectsCounter in step with the panel. Each control whose Name has no entry
    ''' gets a new structureRun with the stop image. Existing entries are left alone, and a
    ''' duplicate name yields only one entry. Entries are appended in panel order, and the all
    ''' start/stop handler depends on that by using the same index for both lists.
    ''' </summary>
    Private Sub Form_counter_ControlAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles myFlowPanel.ControlAdded
        Dim bExists As Boolean
        For Each myControl As Control In myFlowPanel.Controls
            bExists = False
            For itemCounter As Integer = 0 To Projects.projectsCounter.Count - 1
                If Projects.projectsCounter.Item(itemCounter).sName = myControl.Name Then
                    bExists = True
                End If
            Next
            If Not (bExists) Then
                Dim cChronometer As New Projects.structureRun
                cChronometer.sName = myControl.Name
                cChronometer.image = My.Resources.img_stop
                Projects.projectsCounter.Add(cChronometer)
            End If
        Next
        ' Must run after the list is updated so the height is recomputed for the new number of
        ' counters.
        FormSizeLocation()
        ' Count - 1 > 100 means more than 101 counters: with 102 controls, 101 > 100 and the form
        ' is maximized.
        If myFlowPanel.Controls.Count - 1 > 100 Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

    Private Sub Form_counter_ControlRemoved(ByVal sender As Object, ByVal e As System.EventArgs) Handles myFlowPanel.ControlRemoved
        ' Takes the last control still in the panel, so at least one counter must remain after a
        ' removal. Its inner controls are hidden before the layout is recomputed.
        Dim controlFlow As Control = myFlowPanel.Controls(myFlowPanel.Controls.Count - 1)
        'Hide status and date box and buttons
        For innerControlCounter As Integer = 0 To controlFlow.Controls.Count - 1
            controlFlow.Controls(innerControlCounter).Visible = False
        Next
        FormSizeLocation()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Handles both add and remove. It searches each ToolStrip of the first counter for the item
    ''' named ToolBtnClose and hides it when only one counter remains, so the last counter offers no
    ''' close button.
    ''' </summary>
    Private Sub Form_counter_ControlCommonEvents(ByVal sender As Object, ByVal e As System.EventArgs) Handles myFlowPanel.ControlRemoved, myFlowPanel.ControlAdded
        Dim flowFirstPanel As Control = myFlowPanel.Controls(0)
        For innerControlCounter As Integer = 0 To flowFirstPanel.Controls.Count - 1
            If TypeOf (flowFirstPanel.Controls(innerControlCounter)) Is ToolStrip Then
                ' The TypeOf check above ensures this cast yields a ToolStrip.
                Dim myMenu As ToolStrip = TryCast(myFlowPanel.Controls(0).Controls(innerControlCounter), ToolStrip)
                For itemCounter As Integer = 0 To myMenu.Items.Count - 1
                    If myMenu.Items(itemCounter).Name = "ToolBtnClose" Then
                        If (myFlowPanel.Controls.Count = 1) Then
                            myMenu.Items(itemCounter).Visible = False
                        Else
                            myMenu.Items(itemCounter).Visible = True
                        End If
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Estimates the content height as the number of counters times iCounterHeight. It then either
    ''' lets the form auto-size or fixes a scrolling minimum size, and finally repositions the form.
    ''' Example: with 10 counters of height 56, 560 + 56 = 616 &lt; 1040 selects auto-size.
    ''' </summary>
    Private Sub FormSizeLocation()
        Dim iTotalHeight As Integer

        For count As Integer = 0 To myFlowPanel.Controls.Count - 1
            iTotalHeight += iCounterHeight
        Next

        If iTotalHeight + iCounterHeight < My.Computer.Screen.WorkingArea.Height Then
            Me.AutoSize = True
            Me.AutoScroll = False
            If Me.WindowState <> FormWindowState.Maximized Then
                ' The maximize box is removed only when the form is not already maximized, so a
                ' maximized form can still be restored.
                Me.MaximizeBox = False
            End If
            Me.MinimumSize = New Size(0, 0)
        Else
            Me.AutoSize = False
            Me.AutoScroll = True
            Me.MaximizeBox = True
            ' Minimum height is the working area less one counter row, and minimum width is the
            ' load-time width plus 40.
            Me.MinimumSize = New Size(iWidthNormalFormSize + 40, My.Computer.Screen.WorkingArea.Height - iCounterHeight)
        End If

        '+++++++++++++++++++++++++
        'Move to bottom if returnig to task bar
        '+++++++++++++++++++++++++
        If Form_projectManager.DgridView_projects.SelectedRows.Count > 0 Then
            ' Looks at column 0 of the last selected row. When it is True the form moves to the
            ' corner; with no selection at all the form moves there unconditionally.
            If Form_projectManager.DgridView_projects.SelectedRows(Form_projectManager.DgridView_projects.SelectedRows.Count - 1).Cells(0).Value = True Then
                'The last row selected 
                Me.Location = New Point(My.Computer.Screen.WorkingArea.Width - Me.Size.Width - 20, My.Computer.Screen.WorkingArea.Height - Me.Size.Height - 50)
            End If
        Else
            Me.Location = New Point(My.Computer.Screen.WorkingArea.Width - Me.Size.Width - 20, My.Computer.Screen.WorkingArea.Height - Me.Size.Height - 50)
        End If

        myFlowPanel.Focus()
    End Sub

    ''' <summary>
    ''' A left click on the tray icon toggles the form. When showing it, the panel is hidden while
    ''' the window becomes visible and returns to Normal, which runs SizeChanged, and is shown again
    ''' afterwards.
    ''' </summary>
    Public Sub myNotifyIcon_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles myNotifyIcon.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Me.Visible = False Then
                myFlowPanel.Visible = False
                Me.Visible = True           'Counter form is showm
                Me.WindowState = FormWindowState.Normal
                myFlowPanel.Visible = True
                Me.Icon = My.Resources.icon_stop         'This property is not affected by sat myNotifyIcon.Icon = mres..., maybe AOT property
                Me.Activate()
            Else
                Me.Visible = False        'Counter form is hidden
            End If
        End If
    End Sub

    ''' <summary>
    ''' Makes the form visible before the tray menu opens.
    ''' </summary>
    Private Sub myContextMenu_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles myContextMenu.Opening
        If Me.Visible = False Then
            Me.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by Start all and Stop all. For each counter c, every Button inside it is clicked when
    ''' the counter's state calls for it, using projectsCounter item c. A zero workStartTime counts
    ''' as not started.
    ''' </summary>
    Private Sub ToolMenuItem_allStartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolMenuItem_allStart.Click, ToolMenuItem_allStop.Click
        Dim counterControl As Control
        Dim myButton As Button

        For c As Integer = 0 To myFlowPanel.Controls.Count - 1
            counterControl = myFlowPanel.Controls(c)
            For controlCounter As Integer = 0 To counterControl.Controls.Count - 1
                If TypeOf (counterControl.Controls(controlCounter)) Is Button Then
                    myButton = TryCast(counterControl.Controls(controlCounter), Button)
                    If Me.Visible = False Then
                        Me.Visible = True
                    End If
                    ' A minimized form is restored first and the whole handler is then run again
                    ' with the same sender.
                    If Me.WindowState = FormWindowState.Minimized Then
                        Me.WindowState = FormWindowState.Normal
                        ToolMenuItem_allStartStop_Click(sender, e)
                    End If
                    ' The menu item that raised the event decides the direction by comparing
                    ' names.
                    If CType(sender, System.Windows.Forms.ToolStripMenuItem).Name = ToolMenuItem_allStart.Name Then
                        'If chronometer not started then push start button
                        If Projects.projectsCounter.Item(c).workStartTime.ToOADate = 0 Then
                            myButton.PerformClick()
                        End If
                    Else
                        'Else, if started then push stop button
                        If Projects.projectsCounter.Item(c).workStartTime.ToOADate > 0 Then
                            myButton.PerformClick()
                        End If
                    End If
                End If
            Next
        Next
        Exit Sub
    End Sub

    ''' <summary>
    ''' Before closing, checks for any counter with a nonzero workStartTime. If one is found, the
    ''' user must confirm; Yes stops every counter through the Stop all item, and No cancels the
    ''' close. On close the shared list is cleared and the project grid rows are reset.
    ''' </summary>
    Private Sub Form_counter_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim bClosing As Boolean
        Dim bStopCounter As Boolean = False
        bClosing = True

        For iCounter As Integer = 0 To Projects.projectsCounter.Count - 1
            If Projects.projectsCounter.Item(iCounter).workStartTime.ToOADate > 0 Then
                bStopCounter = True
                bClosing = False
                Exit For
            End If
        Next

        If bStopCounter Then
            Dim sMessageBox() As String
            ' The resource text is split on "@" into two lines of the prompt, so it must contain
            ' at least one "@" or index 1 fails.
            sMessageBox = Split(My.Resources.msgCounter_CloseInProgress, "@", , CompareMethod.Binary)
            If MsgBox(sMessageBox(0) & vbCrLf & sMessageBox(1), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                bClosing = True
                Me.ToolMenuItem_allStop.PerformClick()
                ' For a Windows shutdown the form calls Close again after stopping the counters.
                If e.CloseReason = CloseReason.WindowsShutDown Then
                    Me.Close()
                End If
            Else
                e.Cancel = True
                Exit Sub
            End If
        End If

        If bClosing Then
            Projects.projectsCounter.Clear()
            With Form_projectManager.DgridView_projects
                For iCurrentRow As Integer = 0 To .Rows.Count - 1
                    ' Only rows whose column 0 is True are reset: they are unchecked, given the
                    ' stop image in column 3 and deselected.
                    If .Rows(iCurrentRow).Cells(0).Value = True Then
                        .Rows(iCurrentRow).Cells(0).Value = False
                        .Rows(iCurrentRow).Cells(3).Value = My.Resources.img_stopBg
                        .Rows(iCurrentRow).Selected = False
                    End If
                Next
            End With
        End If

    End Sub
End Class
