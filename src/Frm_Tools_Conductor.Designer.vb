<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Frm_Tools_Conductor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Tools_Conductor))
        Me.Tlp_Manager = New System.Windows.Forms.TableLayoutPanel()
        Me.Pnl_Title = New System.Windows.Forms.Panel()
        Me.Tlp_Title = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Title = New System.Windows.Forms.Label()
        Me.Btn_Closed = New System.Windows.Forms.Button()
        Me.Tsp_Options = New System.Windows.Forms.ToolStrip()
        Me.Tsp_Options_Tsb_Divide = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Options_Tsb_Join = New System.Windows.Forms.ToolStripButton()
        Me.Tlp_Manager.SuspendLayout()
        Me.Pnl_Title.SuspendLayout()
        Me.Tlp_Title.SuspendLayout()
        Me.Tsp_Options.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tlp_Manager
        '
        Me.Tlp_Manager.ColumnCount = 1
        Me.Tlp_Manager.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Tlp_Manager.Controls.Add(Me.Pnl_Title, 0, 0)
        Me.Tlp_Manager.Controls.Add(Me.Tsp_Options, 0, 1)
        Me.Tlp_Manager.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tlp_Manager.Location = New System.Drawing.Point(0, 0)
        Me.Tlp_Manager.Margin = New System.Windows.Forms.Padding(0)
        Me.Tlp_Manager.Name = "Tlp_Manager"
        Me.Tlp_Manager.RowCount = 2
        Me.Tlp_Manager.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Tlp_Manager.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Tlp_Manager.Size = New System.Drawing.Size(211, 105)
        Me.Tlp_Manager.TabIndex = 0
        '
        'Pnl_Title
        '
        Me.Pnl_Title.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.Pnl_Title.Controls.Add(Me.Tlp_Title)
        Me.Pnl_Title.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Title.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Title.Margin = New System.Windows.Forms.Padding(0)
        Me.Pnl_Title.Name = "Pnl_Title"
        Me.Pnl_Title.Size = New System.Drawing.Size(211, 26)
        Me.Pnl_Title.TabIndex = 0
        '
        'Tlp_Title
        '
        Me.Tlp_Title.ColumnCount = 2
        Me.Tlp_Title.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Tlp_Title.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.Tlp_Title.Controls.Add(Me.Lbl_Title, 0, 0)
        Me.Tlp_Title.Controls.Add(Me.Btn_Closed, 1, 0)
        Me.Tlp_Title.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tlp_Title.Location = New System.Drawing.Point(0, 0)
        Me.Tlp_Title.Margin = New System.Windows.Forms.Padding(0)
        Me.Tlp_Title.Name = "Tlp_Title"
        Me.Tlp_Title.RowCount = 1
        Me.Tlp_Title.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Tlp_Title.Size = New System.Drawing.Size(211, 26)
        Me.Tlp_Title.TabIndex = 0
        '
        'Lbl_Title
        '
        Me.Lbl_Title.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Title.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Title.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Title.ForeColor = System.Drawing.SystemColors.Window
        Me.Lbl_Title.Location = New System.Drawing.Point(3, 0)
        Me.Lbl_Title.Name = "Lbl_Title"
        Me.Lbl_Title.Size = New System.Drawing.Size(175, 26)
        Me.Lbl_Title.TabIndex = 0
        Me.Lbl_Title.Text = "Opção"
        Me.Lbl_Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Closed
        '
        Me.Btn_Closed.BackColor = System.Drawing.SystemColors.MenuHighlight
        Me.Btn_Closed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_Closed.FlatAppearance.BorderSize = 0
        Me.Btn_Closed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Closed.Image = My.Resources.Resources.close_white2_16x16
        Me.Btn_Closed.Location = New System.Drawing.Point(184, 3)
        Me.Btn_Closed.Name = "Btn_Closed"
        Me.Btn_Closed.Size = New System.Drawing.Size(24, 20)
        Me.Btn_Closed.TabIndex = 1
        Me.Btn_Closed.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Btn_Closed.UseVisualStyleBackColor = True
        '
        'Tsp_Options
        '
        Me.Tsp_Options.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tsp_Options.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tsp_Options.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsp_Options_Tsb_Divide, Me.Tsp_Options_Tsb_Join})
        Me.Tsp_Options.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.Tsp_Options.Location = New System.Drawing.Point(0, 26)
        Me.Tsp_Options.Name = "Tsp_Options"
        Me.Tsp_Options.Size = New System.Drawing.Size(211, 79)
        Me.Tsp_Options.TabIndex = 2
        Me.Tsp_Options.Text = "ToolStrip1"
        '
        'Tsp_Options_Tsb_Divide
        '
        Me.Tsp_Options_Tsb_Divide.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Tsp_Options_Tsb_Divide.Image = CType(resources.GetObject("Tsp_Options_Tsb_Divide.Image"), System.Drawing.Image)
        Me.Tsp_Options_Tsb_Divide.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Options_Tsb_Divide.Name = "Tsp_Options_Tsb_Divide"
        Me.Tsp_Options_Tsb_Divide.Size = New System.Drawing.Size(209, 19)
        Me.Tsp_Options_Tsb_Divide.Text = "Divide Rede"
        Me.Tsp_Options_Tsb_Divide.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tsp_Options_Tsb_Join
        '
        Me.Tsp_Options_Tsb_Join.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Tsp_Options_Tsb_Join.Image = CType(resources.GetObject("Tsp_Options_Tsb_Join.Image"), System.Drawing.Image)
        Me.Tsp_Options_Tsb_Join.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Options_Tsb_Join.Name = "Tsp_Options_Tsb_Join"
        Me.Tsp_Options_Tsb_Join.Size = New System.Drawing.Size(209, 19)
        Me.Tsp_Options_Tsb_Join.Text = "Junta Rede"
        Me.Tsp_Options_Tsb_Join.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frm_Tools_Conductor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(211, 105)
        Me.Controls.Add(Me.Tlp_Manager)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Tools_Conductor"
        Me.Opacity = 0.7R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Tools - Conductor"
        Me.Tlp_Manager.ResumeLayout(False)
        Me.Tlp_Manager.PerformLayout()
        Me.Pnl_Title.ResumeLayout(False)
        Me.Tlp_Title.ResumeLayout(False)
        Me.Tsp_Options.ResumeLayout(False)
        Me.Tsp_Options.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tlp_Manager As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Pnl_Title As System.Windows.Forms.Panel
    Friend WithEvents Tlp_Title As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Title As System.Windows.Forms.Label
    Friend WithEvents Btn_Closed As System.Windows.Forms.Button
    Friend WithEvents Tsp_Options As System.Windows.Forms.ToolStrip
    Friend WithEvents Tsp_Options_Tsb_Divide As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Options_Tsb_Join As System.Windows.Forms.ToolStripButton
End Class
