''' <summary>
''' Shows the color profiles stored in settings in a grid, one row per profile with four color
''' swatches and an editable name, with thin spacer rows between them. Loading fills the grid from
''' the profile list. Clicking a color row marks it as the only chosen row and passes the click on
''' through DgridViewCellClick. Ending a name edit writes the new name back into the matching
''' settings entry and saves it. Profile k sits at grid row 2k, and both filling and name editing
''' rely on that layout.
''' </summary>
Public Class CtrlColors

    ''events
    Public Event DgridViewCellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

    Structure profilesColors
        Dim sColor As Color
        Dim sName As String
    End Structure

    Private Sub CtrlColors_Load(ByVal sender As Object, ByVal e As EventArgs) _
        Handles MyBase.Load
        DgridView_colors.ColumnHeadersVisible = False
        getRowsDgridView_colors()
        Refresh()
    End Sub

    Private Sub CtrlColors_Scroll(ByVal sender As Object, ByVal e As EventArgs) _
        Handles DgridView_colors.Scroll
        DgridView_colors.ClearSelection()
    End Sub

    Private Sub DgridView_colors_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles DgridView_colors.MouseMove
        Dim ht As DataGridView.HitTestInfo = DgridView_colors.HitTest(e.X, e.Y)

        ' The hand cursor shows over columns 0, 2, 3 and 4, and the IBeam over column 5, the only
        ' editable column. Column 1 and every other column get the default cursor.
        If ht.Type = DataGridViewHitTestType.Cell And (ht.ColumnIndex = 0 Or ht.ColumnIndex = 2 Or _
                                                       ht.ColumnIndex = 3 Or ht.ColumnIndex = 4) Then
            Cursor = Cursors.Hand
        ElseIf ht.Type = DataGridViewHitTestType.Cell And ht.ColumnIndex = 5 Then
            Cursor = Cursors.IBeam
        Else
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub DgridView_colors_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) _
        Handles DgridView_colors.CellDoubleClick
        DgridView_colors.ClearSelection()
    End Sub

    Private Sub DgridView_colors_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) _
        Handles DgridView_colors.CellClick
        ' The host is notified of every click, including clicks on spacer rows, before any marking
        ' happens.
        RaiseEvent DgridViewCellClick(sender, e)
        ' Only color rows have a style on cell 1, because its back color is set when filling, so
        ' clicks on spacer rows change nothing. On a color row, column 0 is set to False
        ' everywhere and then True on this row, so at most one row is marked.
        If DgridView_colors.CurrentRow.Cells(1).HasStyle Then
            For i As Integer = 0 To DgridView_colors.Rows.Count - 1
                DgridView_colors.Rows(i).Cells(0).Value = False
            Next
            DgridView_colors.CurrentRow.Cells(0).Value = True
        End If
    End Sub

    Sub getRowsDgridView_colors()

        ' Refilling starts from an empty grid so that repeated calls do not stack rows.
        If DgridView_colors.Rows.Count > 0 Then _
            DgridView_colors.Rows.Clear()

        Dim len As Integer = My.SettingsReport.Default.sProfilesColorsList.Count
        ' With an empty list, len is 0 and the first dimension is empty, so the loops below add no
        ' rows.
        Dim arrColors(len - 1, 4) As profilesColors
        For k As Integer = 0 To len - 1
            ' Each entry holds four ARGB integers and then the name, separated by "@"; the name is
            ' the rest, "@" included. Slots 0 to 3 keep only sColor and slot 4 keeps only sName.
            Dim arr() As String = Split(My.SettingsReport.Default.sProfilesColorsList(k), "@", 5)
            arrColors(k, 0).sColor = Color.FromArgb(arr(0))
            arrColors(k, 1).sColor = Color.FromArgb(arr(1))
            arrColors(k, 2).sColor = Color.FromArgb(arr(2))
            arrColors(k, 3).sColor = Color.FromArgb(arr(3))
            arrColors(k, 4).sName = arr(4)
        Next

        ' Only column 5, the profile name, is editable, which limits CellEndEdit to color rows.
        With DgridView_colors.Columns
            .Item(0).ReadOnly = True
            .Item(1).ReadOnly = True
            .Item(2).ReadOnly = True
            .Item(3).ReadOnly = True
            .Item(4).ReadOnly = True
            .Item(5).ReadOnly = False
            .Item(6).ReadOnly = True
        End With

        ' Spacer rows sit at odd indexes, so the alternating style paints them in the background
        ' color.
        DgridView_colors.AlternatingRowsDefaultCellStyle.BackColor = DgridView_colors.BackgroundColor

        Dim dgRow1 As DataGridViewRow
        Dim dgRow2 As DataGridViewRow
        ' Each profile adds a color row and then a read-only spacer 10 pixels high. Profiles 0, 1
        ' and 2 land at rows 0, 2 and 4, with spacers at rows 1, 3 and 5.
        For k As Integer = 0 To arrColors.GetLength(0) - 1
            dgRow1 = New DataGridViewRow
            DgridView_colors.Rows.Add(dgRow1)

            dgRow1.Cells(0).Style.BackColor = DgridView_colors.BackgroundColor
            dgRow1.Cells(1).Style.BackColor = arrColors(k, 0).sColor
            dgRow1.Cells(2).Style.BackColor = arrColors(k, 1).sColor
            dgRow1.Cells(3).Style.BackColor = arrColors(k, 2).sColor
            dgRow1.Cells(4).Style.BackColor = arrColors(k, 3).sColor
            dgRow1.Cells(6).Style.BackColor = DgridView_colors.BackgroundColor

            dgRow2 = New DataGridViewRow
            dgRow2.Height = 10
            dgRow2.ReadOnly = True
            DgridView_colors.Rows.Add(dgRow2)
        Next

        Dim p As Integer = 0
        ' Names go only on even rows: k steps over row pairs while p counts profiles.
        For k As Integer = 0 To DgridView_colors.Rows.Count - 1 Step 2
            DgridView_colors.Rows(k).Cells(5).Value = arrColors(p, 4).sName
            p += 1
        Next
        ' Removes the spacer after the last profile, so three profiles leave rows 0 to 4.
        If DgridView_colors.Rows.Count > 0 Then
            DgridView_colors.Rows.RemoveAt(DgridView_colors.RowCount - 1)
        End If
        DgridView_colors.ClearSelection()
    End Sub

    ''edit name profile
    Private Sub CtrlColors_CellEndEdit(ByVal sender As Object, ByVal e As EventArgs) _
        Handles DgridView_colors.CellEndEdit
        ' Edits reach only color rows, whose index is 2k, so the division is exact: row 4 gives
        ' entry 2.
        Dim k As Integer = DgridView_colors.CurrentRow.Index / 2
        ' At most five fields, so a name holding "@" stays whole in field 4.
        Dim arr() As String = Split(My.SettingsReport.Default.sProfilesColorsList.Item(k), "@", 5)
        ' Only the name field is replaced; the four color values stay as stored.
        arr(arr.Length - 1) = DgridView_colors.CurrentRow.Cells(5).Value
        My.SettingsReport.Default.sProfilesColorsList.Item(k) = arr(0) & "@" & _
            arr(1) & "@" & arr(2) & "@" & arr(3) & "@" & arr(4)
        ' Saves right away, so each name edit is kept without a further step.
        My.SettingsReport.Default.Save()
    End Sub

    Private Sub CtrlColors_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DgridView_colors.Scroll

    End Sub
End Class
