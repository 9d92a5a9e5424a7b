<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLogin))
        Me.Txt_Usuario = New System.Windows.Forms.TextBox()
        Me.Lbl_Usuario = New System.Windows.Forms.Label()
        Me.Lbl_Senha = New System.Windows.Forms.Label()
        Me.Txt_Senha = New System.Windows.Forms.TextBox()
        Me.Btn_Entrar = New System.Windows.Forms.Button()
        Me.Btn_Cancelar = New System.Windows.Forms.Button()
        Me.Lbl_Servidor = New System.Windows.Forms.Label()
        Me.Btn_MySqlConfig = New System.Windows.Forms.Button()
        Me.Pbx_Salvar = New System.Windows.Forms.PictureBox()
        Me.Lbl_Nome_Sistema = New System.Windows.Forms.Label()
        CType(Me.Pbx_Salvar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Txt_Usuario
        '
        Me.Txt_Usuario.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Usuario.Location = New System.Drawing.Point(48, 182)
        Me.Txt_Usuario.Name = "Txt_Usuario"
        Me.Txt_Usuario.Size = New System.Drawing.Size(349, 29)
        Me.Txt_Usuario.TabIndex = 1
        '
        'Lbl_Usuario
        '
        Me.Lbl_Usuario.AutoSize = True
        Me.Lbl_Usuario.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Usuario.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Usuario.ForeColor = System.Drawing.Color.White
        Me.Lbl_Usuario.Location = New System.Drawing.Point(44, 160)
        Me.Lbl_Usuario.Name = "Lbl_Usuario"
        Me.Lbl_Usuario.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_Usuario.TabIndex = 0
        Me.Lbl_Usuario.Text = "Usuário:"
        '
        'Lbl_Senha
        '
        Me.Lbl_Senha.AutoSize = True
        Me.Lbl_Senha.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Senha.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Senha.ForeColor = System.Drawing.Color.White
        Me.Lbl_Senha.Location = New System.Drawing.Point(44, 224)
        Me.Lbl_Senha.Name = "Lbl_Senha"
        Me.Lbl_Senha.Size = New System.Drawing.Size(44, 15)
        Me.Lbl_Senha.TabIndex = 2
        Me.Lbl_Senha.Text = "Senha:"
        '
        'Txt_Senha
        '
        Me.Txt_Senha.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txt_Senha.Location = New System.Drawing.Point(48, 246)
        Me.Txt_Senha.Name = "Txt_Senha"
        Me.Txt_Senha.Size = New System.Drawing.Size(349, 29)
        Me.Txt_Senha.TabIndex = 3
        Me.Txt_Senha.UseSystemPasswordChar = True
        '
        'Btn_Entrar
        '
        Me.Btn_Entrar.AutoSize = True
        Me.Btn_Entrar.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_Entrar.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Entrar.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Entrar.FlatAppearance.BorderSize = 0
        Me.Btn_Entrar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_Entrar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Entrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Entrar.Image = My.Resources.Resources.accept
        Me.Btn_Entrar.Location = New System.Drawing.Point(309, 300)
        Me.Btn_Entrar.Name = "Btn_Entrar"
        Me.Btn_Entrar.Size = New System.Drawing.Size(38, 38)
        Me.Btn_Entrar.TabIndex = 4
        Me.Btn_Entrar.UseVisualStyleBackColor = False
        '
        'Btn_Cancelar
        '
        Me.Btn_Cancelar.AutoSize = True
        Me.Btn_Cancelar.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Btn_Cancelar.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Cancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Cancelar.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Cancelar.FlatAppearance.BorderSize = 0
        Me.Btn_Cancelar.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_Cancelar.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Cancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Cancelar.Image = My.Resources.Resources.remove
        Me.Btn_Cancelar.Location = New System.Drawing.Point(359, 300)
        Me.Btn_Cancelar.Name = "Btn_Cancelar"
        Me.Btn_Cancelar.Size = New System.Drawing.Size(38, 38)
        Me.Btn_Cancelar.TabIndex = 5
        Me.Btn_Cancelar.UseVisualStyleBackColor = False
        '
        'Lbl_Servidor
        '
        Me.Lbl_Servidor.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Servidor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Servidor.ForeColor = System.Drawing.Color.White
        Me.Lbl_Servidor.Location = New System.Drawing.Point(14, 370)
        Me.Lbl_Servidor.Name = "Lbl_Servidor"
        Me.Lbl_Servidor.Size = New System.Drawing.Size(420, 15)
        Me.Lbl_Servidor.TabIndex = 7
        Me.Lbl_Servidor.Text = "HostName"
        Me.Lbl_Servidor.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Btn_MySqlConfig
        '
        Me.Btn_MySqlConfig.BackColor = System.Drawing.Color.Transparent
        Me.Btn_MySqlConfig.FlatAppearance.BorderSize = 0
        Me.Btn_MySqlConfig.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Gray
        Me.Btn_MySqlConfig.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_MySqlConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_MySqlConfig.Image = My.Resources.Resources.setting32x32a
        Me.Btn_MySqlConfig.Location = New System.Drawing.Point(48, 299)
        Me.Btn_MySqlConfig.Name = "Btn_MySqlConfig"
        Me.Btn_MySqlConfig.Size = New System.Drawing.Size(41, 40)
        Me.Btn_MySqlConfig.TabIndex = 6
        Me.Btn_MySqlConfig.UseVisualStyleBackColor = False
        '
        'Pbx_Salvar
        '
        Me.Pbx_Salvar.BackColor = System.Drawing.SystemColors.Window
        Me.Pbx_Salvar.Image = My.Resources.Resources.Save_16x16
        Me.Pbx_Salvar.Location = New System.Drawing.Point(372, 185)
        Me.Pbx_Salvar.Name = "Pbx_Salvar"
        Me.Pbx_Salvar.Size = New System.Drawing.Size(23, 23)
        Me.Pbx_Salvar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Pbx_Salvar.TabIndex = 12
        Me.Pbx_Salvar.TabStop = False
        '
        'Lbl_Nome_Sistema
        '
        Me.Lbl_Nome_Sistema.AutoSize = True
        Me.Lbl_Nome_Sistema.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Nome_Sistema.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Nome_Sistema.ForeColor = System.Drawing.Color.White
        Me.Lbl_Nome_Sistema.Location = New System.Drawing.Point(233, 115)
        Me.Lbl_Nome_Sistema.Name = "Lbl_Nome_Sistema"
        Me.Lbl_Nome_Sistema.Size = New System.Drawing.Size(76, 30)
        Me.Lbl_Nome_Sistema.TabIndex = 15
        Me.Lbl_Nome_Sistema.Text = "Falcon"
        '
        'FrmLogin
        '
        Me.AcceptButton = Me.Btn_Entrar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = My.Resources.Resources.login_falcon
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.Btn_Cancelar
        Me.ClientSize = New System.Drawing.Size(448, 396)
        Me.Controls.Add(Me.Lbl_Nome_Sistema)
        Me.Controls.Add(Me.Pbx_Salvar)
        Me.Controls.Add(Me.Lbl_Servidor)
        Me.Controls.Add(Me.Btn_MySqlConfig)
        Me.Controls.Add(Me.Btn_Cancelar)
        Me.Controls.Add(Me.Btn_Entrar)
        Me.Controls.Add(Me.Txt_Senha)
        Me.Controls.Add(Me.Lbl_Senha)
        Me.Controls.Add(Me.Lbl_Usuario)
        Me.Controls.Add(Me.Txt_Usuario)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLogin"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Falcon - Login"
        Me.TransparencyKey = System.Drawing.Color.Magenta
        CType(Me.Pbx_Salvar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Txt_Usuario As TextBox
    Friend WithEvents Lbl_Usuario As Label
    Friend WithEvents Lbl_Senha As Label
    Friend WithEvents Txt_Senha As TextBox
    Friend WithEvents Btn_Entrar As Button
    Friend WithEvents Btn_Cancelar As Button
    Friend WithEvents Btn_MySqlConfig As Button
    Friend WithEvents Lbl_Servidor As Label
    Friend WithEvents Pbx_Salvar As PictureBox
    Friend WithEvents Lbl_Nome_Sistema As Label
End Class
