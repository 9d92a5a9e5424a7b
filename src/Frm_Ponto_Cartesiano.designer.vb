<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Ponto_Cartesiano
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
        Me.Tsp_Barra_Opcoes = New System.Windows.Forms.ToolStrip()
        Me.Tsp_Barra_Opcoes_Tsb_Localizar = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Barra_Opcoes_Tsb_Fechar = New System.Windows.Forms.ToolStripButton()
        Me.Pnl_Dados = New System.Windows.Forms.Panel()
        Me.Gbx_Dados = New System.Windows.Forms.GroupBox()
        Me.Txt_NoY = New System.Windows.Forms.TextBox()
        Me.Lbl_NoY = New System.Windows.Forms.Label()
        Me.Txt_NoX = New System.Windows.Forms.TextBox()
        Me.Lbl_NoX = New System.Windows.Forms.Label()
        Me.Tsp_Barra_Opcoes.SuspendLayout()
        Me.Pnl_Dados.SuspendLayout()
        Me.Gbx_Dados.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tsp_Barra_Opcoes
        '
        Me.Tsp_Barra_Opcoes.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tsp_Barra_Opcoes.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.Tsp_Barra_Opcoes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsp_Barra_Opcoes_Tsb_Localizar, Me.Tsp_Barra_Opcoes_Tsb_Fechar})
        Me.Tsp_Barra_Opcoes.Location = New System.Drawing.Point(0, 0)
        Me.Tsp_Barra_Opcoes.Name = "Tsp_Barra_Opcoes"
        Me.Tsp_Barra_Opcoes.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Tsp_Barra_Opcoes.Size = New System.Drawing.Size(235, 54)
        Me.Tsp_Barra_Opcoes.TabIndex = 1
        Me.Tsp_Barra_Opcoes.Text = "ToolStrip1"
        '
        'Tsp_Barra_Opcoes_Tsb_Localizar
        '
        Me.Tsp_Barra_Opcoes_Tsb_Localizar.Image = My.Resources.Resources.search32x32
        Me.Tsp_Barra_Opcoes_Tsb_Localizar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_Barra_Opcoes_Tsb_Localizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Barra_Opcoes_Tsb_Localizar.Name = "Tsp_Barra_Opcoes_Tsb_Localizar"
        Me.Tsp_Barra_Opcoes_Tsb_Localizar.Size = New System.Drawing.Size(57, 51)
        Me.Tsp_Barra_Opcoes_Tsb_Localizar.Text = "&Localizar"
        Me.Tsp_Barra_Opcoes_Tsb_Localizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tsp_Barra_Opcoes_Tsb_Fechar
        '
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.Image = My.Resources.Resources.home
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.Name = "Tsp_Barra_Opcoes_Tsb_Fechar"
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.Size = New System.Drawing.Size(46, 51)
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.Text = "&Fechar"
        Me.Tsp_Barra_Opcoes_Tsb_Fechar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Pnl_Dados
        '
        Me.Pnl_Dados.Controls.Add(Me.Gbx_Dados)
        Me.Pnl_Dados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Dados.Location = New System.Drawing.Point(0, 54)
        Me.Pnl_Dados.Name = "Pnl_Dados"
        Me.Pnl_Dados.Padding = New System.Windows.Forms.Padding(6, 4, 6, 6)
        Me.Pnl_Dados.Size = New System.Drawing.Size(235, 97)
        Me.Pnl_Dados.TabIndex = 2
        '
        'Gbx_Dados
        '
        Me.Gbx_Dados.Controls.Add(Me.Txt_NoY)
        Me.Gbx_Dados.Controls.Add(Me.Lbl_NoY)
        Me.Gbx_Dados.Controls.Add(Me.Txt_NoX)
        Me.Gbx_Dados.Controls.Add(Me.Lbl_NoX)
        Me.Gbx_Dados.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Gbx_Dados.Location = New System.Drawing.Point(6, 4)
        Me.Gbx_Dados.Name = "Gbx_Dados"
        Me.Gbx_Dados.Size = New System.Drawing.Size(223, 87)
        Me.Gbx_Dados.TabIndex = 0
        Me.Gbx_Dados.TabStop = False
        Me.Gbx_Dados.Text = "Nó"
        '
        'Txt_NoY
        '
        Me.Txt_NoY.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_NoY.Location = New System.Drawing.Point(29, 50)
        Me.Txt_NoY.MaxLength = 20
        Me.Txt_NoY.Name = "Txt_NoY"
        Me.Txt_NoY.Size = New System.Drawing.Size(169, 23)
        Me.Txt_NoY.TabIndex = 68
        Me.Txt_NoY.Tag = "14;3"
        Me.Txt_NoY.Text = "0,000"
        Me.Txt_NoY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_NoY
        '
        Me.Lbl_NoY.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_NoY.AutoSize = True
        Me.Lbl_NoY.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_NoY.Location = New System.Drawing.Point(6, 54)
        Me.Lbl_NoY.Name = "Lbl_NoY"
        Me.Lbl_NoY.Size = New System.Drawing.Size(17, 15)
        Me.Lbl_NoY.TabIndex = 67
        Me.Lbl_NoY.Text = "Y:"
        Me.Lbl_NoY.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Txt_NoX
        '
        Me.Txt_NoX.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_NoX.Location = New System.Drawing.Point(29, 21)
        Me.Txt_NoX.MaxLength = 20
        Me.Txt_NoX.Name = "Txt_NoX"
        Me.Txt_NoX.Size = New System.Drawing.Size(169, 23)
        Me.Txt_NoX.TabIndex = 66
        Me.Txt_NoX.Tag = "14;3"
        Me.Txt_NoX.Text = "0,000"
        Me.Txt_NoX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Lbl_NoX
        '
        Me.Lbl_NoX.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_NoX.AutoSize = True
        Me.Lbl_NoX.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_NoX.Location = New System.Drawing.Point(6, 25)
        Me.Lbl_NoX.Name = "Lbl_NoX"
        Me.Lbl_NoX.Size = New System.Drawing.Size(17, 15)
        Me.Lbl_NoX.TabIndex = 65
        Me.Lbl_NoX.Text = "X:"
        Me.Lbl_NoX.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frm_Ponto_Cartesiano
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(235, 151)
        Me.Controls.Add(Me.Pnl_Dados)
        Me.Controls.Add(Me.Tsp_Barra_Opcoes)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Ponto_Cartesiano"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Localiza Ponto Cartesiano"
        Me.Tsp_Barra_Opcoes.ResumeLayout(False)
        Me.Tsp_Barra_Opcoes.PerformLayout()
        Me.Pnl_Dados.ResumeLayout(False)
        Me.Gbx_Dados.ResumeLayout(False)
        Me.Gbx_Dados.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Tsp_Barra_Opcoes As System.Windows.Forms.ToolStrip
    Friend WithEvents Tsp_Barra_Opcoes_Tsb_Localizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Barra_Opcoes_Tsb_Fechar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Pnl_Dados As System.Windows.Forms.Panel
    Friend WithEvents Gbx_Dados As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_NoY As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_NoY As System.Windows.Forms.Label
    Friend WithEvents Txt_NoX As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_NoX As System.Windows.Forms.Label
End Class
