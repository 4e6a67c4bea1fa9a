Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtrlColors
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DgridView_colors = New System.Windows.Forms.DataGridView()
        Me.Col0 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Col1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DgridView_colors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgridView_colors
        '
        Me.DgridView_colors.AllowUserToAddRows = False
        Me.DgridView_colors.AllowUserToDeleteRows = False
        Me.DgridView_colors.AllowUserToResizeColumns = False
        Me.DgridView_colors.AllowUserToResizeRows = False
        Me.DgridView_colors.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DgridView_colors.BackgroundColor = My.MySettings.Default.myBackgroundColor
        Me.DgridView_colors.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DgridView_colors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DgridView_colors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col0, Me.Col1, Me.Col2, Me.Col3, Me.Col4, Me.Col5, Me.Col6})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DgridView_colors.DefaultCellStyle = DataGridViewCellStyle1
        Me.DgridView_colors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgridView_colors.GridColor = My.MySettings.Default.myBackgroundColor
        Me.DgridView_colors.Location = New System.Drawing.Point(0, 0)
        Me.DgridView_colors.MultiSelect = False
        Me.DgridView_colors.Name = "DgridView_colors"
        Me.DgridView_colors.RowHeadersVisible = False
        Me.DgridView_colors.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DgridView_colors.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgridView_colors.Size = New System.Drawing.Size(217, 300)
        Me.DgridView_colors.StandardTab = True
        Me.DgridView_colors.TabIndex = 51
        '
        'Col0
        '
        Me.Col0.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Col0.FalseValue = "False"
        Me.Col0.HeaderText = "0"
        Me.Col0.Name = "Col0"
        Me.Col0.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col0.TrueValue = "True"
        Me.Col0.Width = 18
        '
        'Col1
        '
        Me.Col1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Col1.HeaderText = "1"
        Me.Col1.Name = "Col1"
        Me.Col1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col1.Width = 20
        '
        'Col2
        '
        Me.Col2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Col2.HeaderText = "2"
        Me.Col2.Name = "Col2"
        Me.Col2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col2.Width = 20
        '
        'Col3
        '
        Me.Col3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Col3.HeaderText = "3"
        Me.Col3.Name = "Col3"
        Me.Col3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col3.Width = 20
        '
        'Col4
        '
        Me.Col4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Col4.DividerWidth = 3
        Me.Col4.HeaderText = "4"
        Me.Col4.Name = "Col4"
        Me.Col4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Col4.Width = 23
        '
        'Col5
        '
        Me.Col5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Col5.HeaderText = "5 (name)"
        Me.Col5.Name = "Col5"
        Me.Col5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Col5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Col6
        '
        Me.Col6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Col6.HeaderText = "6"
        Me.Col6.Name = "Col6"
        Me.Col6.ReadOnly = True
        Me.Col6.Width = 5
        '
        'CtrlColors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.DgridView_colors)
        Me.Name = "CtrlColors"
        Me.Size = New System.Drawing.Size(217, 300)
        CType(Me.DgridView_colors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DgridView_colors As System.Windows.Forms.DataGridView
    Friend WithEvents Col0 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Col1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col6 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
