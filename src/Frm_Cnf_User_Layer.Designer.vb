<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Cnf_User_Layer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.Tlp_Manager = New System.Windows.Forms.TableLayoutPanel()
        Me.Clb_Layers = New System.Windows.Forms.CheckedListBox()
        Me.Pnl_Title = New System.Windows.Forms.Panel()
        Me.Tlp_Title = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Title = New System.Windows.Forms.Label()
        Me.Btn_Closed = New System.Windows.Forms.Button()
        Me.Tlp_Manager.SuspendLayout()
        Me.Pnl_Title.SuspendLayout()
        Me.Tlp_Title.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tlp_Manager
        '
        Me.Tlp_Manager.ColumnCount = 1
        Me.Tlp_Manager.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Tlp_Manager.Controls.Add(Me.Clb_Layers, 0, 1)
        Me.Tlp_Manager.Controls.Add(Me.Pnl_Title, 0, 0)
        Me.Tlp_Manager.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tlp_Manager.Location = New System.Drawing.Point(0, 0)
        Me.Tlp_Manager.Margin = New System.Windows.Forms.Padding(0)
        Me.Tlp_Manager.Name = "Tlp_Manager"
        Me.Tlp_Manager.RowCount = 2
        Me.Tlp_Manager.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.Tlp_Manager.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Tlp_Manager.Size = New System.Drawing.Size(211, 327)
        Me.Tlp_Manager.TabIndex = 0
        '
        'Clb_Layers
        '
        Me.Clb_Layers.BackColor = System.Drawing.SystemColors.Control
        Me.Clb_Layers.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Clb_Layers.CheckOnClick = True
        Me.Clb_Layers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Clb_Layers.HorizontalScrollbar = True
        Me.Clb_Layers.Location = New System.Drawing.Point(3, 29)
        Me.Clb_Layers.Name = "Clb_Layers"
        Me.Clb_Layers.Size = New System.Drawing.Size(205, 295)
        Me.Clb_Layers.TabIndex = 2
        Me.Clb_Layers.UseCompatibleTextRendering = True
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
        Me.Lbl_Title.Text = "Visão de Camadas"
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
        'Frm_Cnf_User_Layer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(211, 327)
        Me.ControlBox = False
        Me.Controls.Add(Me.Tlp_Manager)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Cnf_User_Layer"
        Me.Opacity = 0.7R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Frm_Cnf_User_Layer"
        Me.Tlp_Manager.ResumeLayout(False)
        Me.Pnl_Title.ResumeLayout(False)
        Me.Tlp_Title.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tlp_Manager As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Pnl_Title As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Title As System.Windows.Forms.Label
    Friend WithEvents Tlp_Title As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Clb_Layers As System.Windows.Forms.CheckedListBox
    Friend WithEvents Btn_Closed As System.Windows.Forms.Button
End Class
