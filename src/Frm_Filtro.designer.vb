<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Filtro
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo O Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Pnl_Manager = New System.Windows.Forms.Panel()
        Me.Pnl_Query = New System.Windows.Forms.Panel()
        Me.Txt_Filter_User = New System.Windows.Forms.TextBox()
        Me.Pnl_Values = New System.Windows.Forms.Panel()
        Me.Btn_Execute_Filter_Owner = New System.Windows.Forms.Button()
        Me.Pnl_Value_Text = New System.Windows.Forms.Panel()
        Me.Lbl_Value_Text = New System.Windows.Forms.Label()
        Me.Txt_Value_Text = New System.Windows.Forms.TextBox()
        Me.Pnl_True_False = New System.Windows.Forms.Panel()
        Me.Rbt_False = New System.Windows.Forms.RadioButton()
        Me.Rbt_True = New System.Windows.Forms.RadioButton()
        Me.Pnl_Value_DateTime = New System.Windows.Forms.Panel()
        Me.Lbl_Value_DateTime = New System.Windows.Forms.Label()
        Me.Dtp_Value = New System.Windows.Forms.DateTimePicker()
        Me.Btn_Clear_Filter = New System.Windows.Forms.Button()
        Me.Btn_Add_Filter = New System.Windows.Forms.Button()
        Me.Pnl_Buttons_Operator = New System.Windows.Forms.Panel()
        Me.Tlp_Botoes = New System.Windows.Forms.TableLayoutPanel()
        Me.Btn_Operator_Like = New System.Windows.Forms.Button()
        Me.Btn_Operator_Less_Equal = New System.Windows.Forms.Button()
        Me.Btn_Operator_Or = New System.Windows.Forms.Button()
        Me.Btn_Operator_Between = New System.Windows.Forms.Button()
        Me.Btn_Operator_And = New System.Windows.Forms.Button()
        Me.Btn_Operator_ParClose = New System.Windows.Forms.Button()
        Me.Btn_Operator_Less_Than = New System.Windows.Forms.Button()
        Me.Btn_Operator_Different = New System.Windows.Forms.Button()
        Me.Btn_Operator_Bigger_Equal = New System.Windows.Forms.Button()
        Me.Btn_Operator_Equal = New System.Windows.Forms.Button()
        Me.Btn_Operator_Bigger_Then = New System.Windows.Forms.Button()
        Me.Btn_Operator_ParOpen = New System.Windows.Forms.Button()
        Me.Txt_Filter_System = New System.Windows.Forms.TextBox()
        Me.Pnl_Fields = New System.Windows.Forms.Panel()
        Me.Lvw_Table = New System.Windows.Forms.ListView()
        Me.Lvw_Table_Chr_Column_Fried = New System.Windows.Forms.ColumnHeader()
        Me.Lvw_Table_Chr_Column_Name = New System.Windows.Forms.ColumnHeader()
        Me.Lvw_Table_Chr_Column_Type = New System.Windows.Forms.ColumnHeader()
        Me.Lvw_Table_Chr_Character_Length = New System.Windows.Forms.ColumnHeader()
        Me.Lvw_Table_Chr_Numeric_Precision = New System.Windows.Forms.ColumnHeader()
        Me.Lvw_Table_Chr_Numeric_Scale = New System.Windows.Forms.ColumnHeader()
        Me.Lvw_Table_Chr_Column_Comment = New System.Windows.Forms.ColumnHeader()
        Me.Cbx_Filter = New System.Windows.Forms.ComboBox()
        Me.Ttp_TextoAjuda = New System.Windows.Forms.ToolTip(Me.components)
        Me.Sts_Information = New System.Windows.Forms.StatusStrip()
        Me.Sts_Information_Tssl_Description = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Tsp_Tool_Bars = New System.Windows.Forms.ToolStrip()
        Me.Tsp_Tool_Bars_Tsb_Close = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Tool_Bars_Tss_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tsp_Tool_Bars_Tsb_Delete = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Tool_Bars_Tsb_Save = New System.Windows.Forms.ToolStripButton()
        Me.Tsp_Tool_Bars_Tsb_New = New System.Windows.Forms.ToolStripButton()
        Me.Pnl_Manager.SuspendLayout()
        Me.Pnl_Query.SuspendLayout()
        Me.Pnl_Values.SuspendLayout()
        Me.Pnl_Value_Text.SuspendLayout()
        Me.Pnl_True_False.SuspendLayout()
        Me.Pnl_Value_DateTime.SuspendLayout()
        Me.Pnl_Buttons_Operator.SuspendLayout()
        Me.Tlp_Botoes.SuspendLayout()
        Me.Pnl_Fields.SuspendLayout()
        Me.Sts_Information.SuspendLayout()
        Me.Tsp_Tool_Bars.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pnl_Manager
        '
        Me.Pnl_Manager.Controls.Add(Me.Pnl_Query)
        Me.Pnl_Manager.Controls.Add(Me.Pnl_Values)
        Me.Pnl_Manager.Controls.Add(Me.Pnl_Buttons_Operator)
        Me.Pnl_Manager.Controls.Add(Me.Pnl_Fields)
        Me.Pnl_Manager.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Manager.Location = New System.Drawing.Point(0, 54)
        Me.Pnl_Manager.Name = "Pnl_Manager"
        Me.Pnl_Manager.Padding = New System.Windows.Forms.Padding(4)
        Me.Pnl_Manager.Size = New System.Drawing.Size(784, 485)
        Me.Pnl_Manager.TabIndex = 0
        '
        'Pnl_Query
        '
        Me.Pnl_Query.Controls.Add(Me.Txt_Filter_User)
        Me.Pnl_Query.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Query.Location = New System.Drawing.Point(572, 197)
        Me.Pnl_Query.Name = "Pnl_Query"
        Me.Pnl_Query.Padding = New System.Windows.Forms.Padding(4)
        Me.Pnl_Query.Size = New System.Drawing.Size(208, 284)
        Me.Pnl_Query.TabIndex = 3
        '
        'Txt_Filter_User
        '
        Me.Txt_Filter_User.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Txt_Filter_User.Location = New System.Drawing.Point(4, 4)
        Me.Txt_Filter_User.Multiline = True
        Me.Txt_Filter_User.Name = "Txt_Filter_User"
        Me.Txt_Filter_User.ReadOnly = True
        Me.Txt_Filter_User.Size = New System.Drawing.Size(200, 276)
        Me.Txt_Filter_User.TabIndex = 0
        '
        'Pnl_Values
        '
        Me.Pnl_Values.Controls.Add(Me.Btn_Execute_Filter_Owner)
        Me.Pnl_Values.Controls.Add(Me.Pnl_Value_Text)
        Me.Pnl_Values.Controls.Add(Me.Pnl_True_False)
        Me.Pnl_Values.Controls.Add(Me.Pnl_Value_DateTime)
        Me.Pnl_Values.Controls.Add(Me.Btn_Clear_Filter)
        Me.Pnl_Values.Controls.Add(Me.Btn_Add_Filter)
        Me.Pnl_Values.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl_Values.Location = New System.Drawing.Point(572, 124)
        Me.Pnl_Values.Name = "Pnl_Values"
        Me.Pnl_Values.Padding = New System.Windows.Forms.Padding(4)
        Me.Pnl_Values.Size = New System.Drawing.Size(208, 73)
        Me.Pnl_Values.TabIndex = 2
        '
        'Btn_Execute_Filter_Owner
        '
        Me.Btn_Execute_Filter_Owner.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Execute_Filter_Owner.Image = My.Resources.Resources.raio216x16
        Me.Btn_Execute_Filter_Owner.Location = New System.Drawing.Point(70, 39)
        Me.Btn_Execute_Filter_Owner.Name = "Btn_Execute_Filter_Owner"
        Me.Btn_Execute_Filter_Owner.Size = New System.Drawing.Size(65, 28)
        Me.Btn_Execute_Filter_Owner.TabIndex = 4
        Me.Ttp_TextoAjuda.SetToolTip(Me.Btn_Execute_Filter_Owner, "Executa")
        Me.Btn_Execute_Filter_Owner.UseVisualStyleBackColor = True
        '
        'Pnl_Value_Text
        '
        Me.Pnl_Value_Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnl_Value_Text.Controls.Add(Me.Lbl_Value_Text)
        Me.Pnl_Value_Text.Controls.Add(Me.Txt_Value_Text)
        Me.Pnl_Value_Text.Location = New System.Drawing.Point(3, 6)
        Me.Pnl_Value_Text.Name = "Pnl_Value_Text"
        Me.Pnl_Value_Text.Size = New System.Drawing.Size(199, 30)
        Me.Pnl_Value_Text.TabIndex = 0
        '
        'Lbl_Value_Text
        '
        Me.Lbl_Value_Text.AutoSize = True
        Me.Lbl_Value_Text.Location = New System.Drawing.Point(3, 7)
        Me.Lbl_Value_Text.Name = "Lbl_Value_Text"
        Me.Lbl_Value_Text.Size = New System.Drawing.Size(36, 15)
        Me.Lbl_Value_Text.TabIndex = 0
        Me.Lbl_Value_Text.Text = "Valor:"
        '
        'Txt_Value_Text
        '
        Me.Txt_Value_Text.Location = New System.Drawing.Point(52, 3)
        Me.Txt_Value_Text.Name = "Txt_Value_Text"
        Me.Txt_Value_Text.Size = New System.Drawing.Size(142, 23)
        Me.Txt_Value_Text.TabIndex = 1
        Me.Txt_Value_Text.Tag = "C"
        '
        'Pnl_True_False
        '
        Me.Pnl_True_False.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnl_True_False.Controls.Add(Me.Rbt_False)
        Me.Pnl_True_False.Controls.Add(Me.Rbt_True)
        Me.Pnl_True_False.Location = New System.Drawing.Point(284, 6)
        Me.Pnl_True_False.Name = "Pnl_True_False"
        Me.Pnl_True_False.Size = New System.Drawing.Size(199, 30)
        Me.Pnl_True_False.TabIndex = 1
        Me.Pnl_True_False.Visible = False
        '
        'Rbt_False
        '
        Me.Rbt_False.AutoSize = True
        Me.Rbt_False.Location = New System.Drawing.Point(121, 5)
        Me.Rbt_False.Name = "Rbt_False"
        Me.Rbt_False.Size = New System.Drawing.Size(52, 19)
        Me.Rbt_False.TabIndex = 1
        Me.Rbt_False.Text = "Falso"
        Me.Rbt_False.UseVisualStyleBackColor = True
        '
        'Rbt_True
        '
        Me.Rbt_True.AutoSize = True
        Me.Rbt_True.Checked = True
        Me.Rbt_True.Location = New System.Drawing.Point(27, 5)
        Me.Rbt_True.Name = "Rbt_True"
        Me.Rbt_True.Size = New System.Drawing.Size(81, 19)
        Me.Rbt_True.TabIndex = 0
        Me.Rbt_True.TabStop = True
        Me.Rbt_True.Text = "Verdadeiro"
        Me.Rbt_True.UseVisualStyleBackColor = True
        '
        'Pnl_Value_DateTime
        '
        Me.Pnl_Value_DateTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnl_Value_DateTime.Controls.Add(Me.Lbl_Value_DateTime)
        Me.Pnl_Value_DateTime.Controls.Add(Me.Dtp_Value)
        Me.Pnl_Value_DateTime.Location = New System.Drawing.Point(284, 37)
        Me.Pnl_Value_DateTime.Name = "Pnl_Value_DateTime"
        Me.Pnl_Value_DateTime.Size = New System.Drawing.Size(199, 30)
        Me.Pnl_Value_DateTime.TabIndex = 2
        Me.Pnl_Value_DateTime.Visible = False
        '
        'Lbl_Value_DateTime
        '
        Me.Lbl_Value_DateTime.AutoSize = True
        Me.Lbl_Value_DateTime.Location = New System.Drawing.Point(3, 7)
        Me.Lbl_Value_DateTime.Name = "Lbl_Value_DateTime"
        Me.Lbl_Value_DateTime.Size = New System.Drawing.Size(34, 15)
        Me.Lbl_Value_DateTime.TabIndex = 0
        Me.Lbl_Value_DateTime.Text = "Data:"
        '
        'Dtp_Value
        '
        Me.Dtp_Value.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.Dtp_Value.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Dtp_Value.Location = New System.Drawing.Point(52, 3)
        Me.Dtp_Value.Name = "Dtp_Value"
        Me.Dtp_Value.Size = New System.Drawing.Size(142, 23)
        Me.Dtp_Value.TabIndex = 1
        '
        'Btn_Clear_Filter
        '
        Me.Btn_Clear_Filter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Clear_Filter.Image = My.Resources.Resources.restore_red16x16
        Me.Btn_Clear_Filter.Location = New System.Drawing.Point(3, 39)
        Me.Btn_Clear_Filter.Name = "Btn_Clear_Filter"
        Me.Btn_Clear_Filter.Size = New System.Drawing.Size(64, 28)
        Me.Btn_Clear_Filter.TabIndex = 3
        Me.Ttp_TextoAjuda.SetToolTip(Me.Btn_Clear_Filter, "Limpa")
        Me.Btn_Clear_Filter.UseVisualStyleBackColor = True
        '
        'Btn_Add_Filter
        '
        Me.Btn_Add_Filter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Add_Filter.Image = My.Resources.Resources.add_azul16x16
        Me.Btn_Add_Filter.Location = New System.Drawing.Point(138, 39)
        Me.Btn_Add_Filter.Name = "Btn_Add_Filter"
        Me.Btn_Add_Filter.Size = New System.Drawing.Size(64, 28)
        Me.Btn_Add_Filter.TabIndex = 5
        Me.Ttp_TextoAjuda.SetToolTip(Me.Btn_Add_Filter, "Adiciona")
        Me.Btn_Add_Filter.UseVisualStyleBackColor = True
        '
        'Pnl_Buttons_Operator
        '
        Me.Pnl_Buttons_Operator.Controls.Add(Me.Tlp_Botoes)
        Me.Pnl_Buttons_Operator.Controls.Add(Me.Txt_Filter_System)
        Me.Pnl_Buttons_Operator.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl_Buttons_Operator.Location = New System.Drawing.Point(572, 4)
        Me.Pnl_Buttons_Operator.Name = "Pnl_Buttons_Operator"
        Me.Pnl_Buttons_Operator.Padding = New System.Windows.Forms.Padding(4)
        Me.Pnl_Buttons_Operator.Size = New System.Drawing.Size(208, 120)
        Me.Pnl_Buttons_Operator.TabIndex = 1
        '
        'Tlp_Botoes
        '
        Me.Tlp_Botoes.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.Tlp_Botoes.ColumnCount = 4
        Me.Tlp_Botoes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.Tlp_Botoes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.Tlp_Botoes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.Tlp_Botoes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.Tlp_Botoes.Controls.Add(Me.Btn_Operator_Like, 3, 2)
        Me.Tlp_Botoes.Controls.Add(Me.Btn_Operator_Less_Equal, 1, 1)
        Me.Tlp_Botoes.Controls.Add(Me.Btn_Operator_Or, 3, 1)
        Me.Tlp_Botoes.Controls.Add(Me.Btn_Operator_Between, 2, 2)
        Me.Tlp_Botoes.Controls.Add(Me.Btn_Operator_And, 3, 0)
        Me.Tlp_Botoes.Controls.Add(Me.Btn_Operator_ParClose, 2, 1)
        Me.Tlp_Botoes.Controls.Add(Me.Btn_Operator_Less_Than, 1, 0)
        Me.Tlp_Botoes.Controls.Add(Me.Btn_Operator_Different, 1, 2)
        Me.Tlp_Botoes.Controls.Add(Me.Btn_Operator_Bigger_Equal, 0, 1)
        Me.Tlp_Botoes.Controls.Add(Me.Btn_Operator_Equal, 0, 2)
        Me.Tlp_Botoes.Controls.Add(Me.Btn_Operator_Bigger_Then, 0, 0)
        Me.Tlp_Botoes.Controls.Add(Me.Btn_Operator_ParOpen, 2, 0)
        Me.Tlp_Botoes.Location = New System.Drawing.Point(3, 3)
        Me.Tlp_Botoes.Name = "Tlp_Botoes"
        Me.Tlp_Botoes.RowCount = 3
        Me.Tlp_Botoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.Tlp_Botoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.Tlp_Botoes.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.Tlp_Botoes.Size = New System.Drawing.Size(199, 113)
        Me.Tlp_Botoes.TabIndex = 0
        '
        'Btn_Operator_Like
        '
        Me.Btn_Operator_Like.AutoSize = True
        Me.Btn_Operator_Like.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_Operator_Like.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Operator_Like.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Operator_Like.Location = New System.Drawing.Point(151, 78)
        Me.Btn_Operator_Like.Name = "Btn_Operator_Like"
        Me.Btn_Operator_Like.Size = New System.Drawing.Size(44, 31)
        Me.Btn_Operator_Like.TabIndex = 11
        Me.Btn_Operator_Like.Text = "^"
        Me.Btn_Operator_Like.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Ttp_TextoAjuda.SetToolTip(Me.Btn_Operator_Like, "Que contêm ...")
        Me.Btn_Operator_Like.UseVisualStyleBackColor = True
        '
        'Btn_Operator_Less_Equal
        '
        Me.Btn_Operator_Less_Equal.AutoSize = True
        Me.Btn_Operator_Less_Equal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_Operator_Less_Equal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Operator_Less_Equal.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_Operator_Less_Equal.Location = New System.Drawing.Point(53, 41)
        Me.Btn_Operator_Less_Equal.Name = "Btn_Operator_Less_Equal"
        Me.Btn_Operator_Less_Equal.Size = New System.Drawing.Size(42, 30)
        Me.Btn_Operator_Less_Equal.TabIndex = 3
        Me.Btn_Operator_Less_Equal.Text = "<="
        Me.Ttp_TextoAjuda.SetToolTip(Me.Btn_Operator_Less_Equal, "Menor e Igual a ...")
        Me.Btn_Operator_Less_Equal.UseVisualStyleBackColor = True
        '
        'Btn_Operator_Or
        '
        Me.Btn_Operator_Or.AutoSize = True
        Me.Btn_Operator_Or.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_Operator_Or.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Operator_Or.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Operator_Or.Location = New System.Drawing.Point(151, 41)
        Me.Btn_Operator_Or.Name = "Btn_Operator_Or"
        Me.Btn_Operator_Or.Size = New System.Drawing.Size(44, 30)
        Me.Btn_Operator_Or.TabIndex = 10
        Me.Btn_Operator_Or.Text = "OU"
        Me.Ttp_TextoAjuda.SetToolTip(Me.Btn_Operator_Or, "... OU ...")
        Me.Btn_Operator_Or.UseVisualStyleBackColor = True
        '
        'Btn_Operator_Between
        '
        Me.Btn_Operator_Between.AutoSize = True
        Me.Btn_Operator_Between.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_Operator_Between.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Operator_Between.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_Operator_Between.Location = New System.Drawing.Point(102, 78)
        Me.Btn_Operator_Between.Name = "Btn_Operator_Between"
        Me.Btn_Operator_Between.Size = New System.Drawing.Size(42, 31)
        Me.Btn_Operator_Between.TabIndex = 8
        Me.Btn_Operator_Between.Text = "[]"
        Me.Ttp_TextoAjuda.SetToolTip(Me.Btn_Operator_Between, "Entre ...")
        Me.Btn_Operator_Between.UseVisualStyleBackColor = True
        '
        'Btn_Operator_And
        '
        Me.Btn_Operator_And.AutoSize = True
        Me.Btn_Operator_And.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_Operator_And.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Operator_And.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Operator_And.Location = New System.Drawing.Point(151, 4)
        Me.Btn_Operator_And.Name = "Btn_Operator_And"
        Me.Btn_Operator_And.Size = New System.Drawing.Size(44, 30)
        Me.Btn_Operator_And.TabIndex = 9
        Me.Btn_Operator_And.Text = "E"
        Me.Ttp_TextoAjuda.SetToolTip(Me.Btn_Operator_And, "... E ...")
        Me.Btn_Operator_And.UseVisualStyleBackColor = True
        '
        'Btn_Operator_ParClose
        '
        Me.Btn_Operator_ParClose.AutoSize = True
        Me.Btn_Operator_ParClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_Operator_ParClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Operator_ParClose.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_Operator_ParClose.Location = New System.Drawing.Point(102, 41)
        Me.Btn_Operator_ParClose.Name = "Btn_Operator_ParClose"
        Me.Btn_Operator_ParClose.Size = New System.Drawing.Size(42, 30)
        Me.Btn_Operator_ParClose.TabIndex = 7
        Me.Btn_Operator_ParClose.Text = ")"
        Me.Ttp_TextoAjuda.SetToolTip(Me.Btn_Operator_ParClose, "Fecha parênteses")
        Me.Btn_Operator_ParClose.UseVisualStyleBackColor = True
        '
        'Btn_Operator_Less_Than
        '
        Me.Btn_Operator_Less_Than.AutoSize = True
        Me.Btn_Operator_Less_Than.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_Operator_Less_Than.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Operator_Less_Than.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_Operator_Less_Than.Location = New System.Drawing.Point(53, 4)
        Me.Btn_Operator_Less_Than.Name = "Btn_Operator_Less_Than"
        Me.Btn_Operator_Less_Than.Size = New System.Drawing.Size(42, 30)
        Me.Btn_Operator_Less_Than.TabIndex = 1
        Me.Btn_Operator_Less_Than.Text = "<"
        Me.Ttp_TextoAjuda.SetToolTip(Me.Btn_Operator_Less_Than, "Menor que ...")
        Me.Btn_Operator_Less_Than.UseVisualStyleBackColor = True
        '
        'Btn_Operator_Different
        '
        Me.Btn_Operator_Different.AutoSize = True
        Me.Btn_Operator_Different.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_Operator_Different.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Operator_Different.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_Operator_Different.Location = New System.Drawing.Point(53, 78)
        Me.Btn_Operator_Different.Name = "Btn_Operator_Different"
        Me.Btn_Operator_Different.Size = New System.Drawing.Size(42, 31)
        Me.Btn_Operator_Different.TabIndex = 5
        Me.Btn_Operator_Different.Text = "<>"
        Me.Ttp_TextoAjuda.SetToolTip(Me.Btn_Operator_Different, "Dirente de ...")
        Me.Btn_Operator_Different.UseVisualStyleBackColor = True
        '
        'Btn_Operator_Bigger_Equal
        '
        Me.Btn_Operator_Bigger_Equal.AutoSize = True
        Me.Btn_Operator_Bigger_Equal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_Operator_Bigger_Equal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Operator_Bigger_Equal.Font = New System.Drawing.Font("Courier New", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_Operator_Bigger_Equal.Location = New System.Drawing.Point(4, 41)
        Me.Btn_Operator_Bigger_Equal.Name = "Btn_Operator_Bigger_Equal"
        Me.Btn_Operator_Bigger_Equal.Size = New System.Drawing.Size(42, 30)
        Me.Btn_Operator_Bigger_Equal.TabIndex = 2
        Me.Btn_Operator_Bigger_Equal.Text = ">="
        Me.Ttp_TextoAjuda.SetToolTip(Me.Btn_Operator_Bigger_Equal, "Maior e Igual a ...")
        Me.Btn_Operator_Bigger_Equal.UseVisualStyleBackColor = True
        '
        'Btn_Operator_Equal
        '
        Me.Btn_Operator_Equal.AutoSize = True
        Me.Btn_Operator_Equal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_Operator_Equal.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Operator_Equal.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_Operator_Equal.Location = New System.Drawing.Point(4, 78)
        Me.Btn_Operator_Equal.Name = "Btn_Operator_Equal"
        Me.Btn_Operator_Equal.Size = New System.Drawing.Size(42, 31)
        Me.Btn_Operator_Equal.TabIndex = 4
        Me.Btn_Operator_Equal.Text = "="
        Me.Ttp_TextoAjuda.SetToolTip(Me.Btn_Operator_Equal, "Igual a ...")
        Me.Btn_Operator_Equal.UseVisualStyleBackColor = True
        '
        'Btn_Operator_Bigger_Then
        '
        Me.Btn_Operator_Bigger_Then.AutoSize = True
        Me.Btn_Operator_Bigger_Then.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_Operator_Bigger_Then.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Operator_Bigger_Then.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_Operator_Bigger_Then.Location = New System.Drawing.Point(4, 4)
        Me.Btn_Operator_Bigger_Then.Name = "Btn_Operator_Bigger_Then"
        Me.Btn_Operator_Bigger_Then.Size = New System.Drawing.Size(42, 30)
        Me.Btn_Operator_Bigger_Then.TabIndex = 0
        Me.Btn_Operator_Bigger_Then.Text = ">"
        Me.Ttp_TextoAjuda.SetToolTip(Me.Btn_Operator_Bigger_Then, "Maior que ...")
        Me.Btn_Operator_Bigger_Then.UseVisualStyleBackColor = True
        '
        'Btn_Operator_ParOpen
        '
        Me.Btn_Operator_ParOpen.AutoSize = True
        Me.Btn_Operator_ParOpen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_Operator_ParOpen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Operator_ParOpen.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_Operator_ParOpen.Location = New System.Drawing.Point(102, 4)
        Me.Btn_Operator_ParOpen.Name = "Btn_Operator_ParOpen"
        Me.Btn_Operator_ParOpen.Size = New System.Drawing.Size(42, 30)
        Me.Btn_Operator_ParOpen.TabIndex = 6
        Me.Btn_Operator_ParOpen.Text = "("
        Me.Ttp_TextoAjuda.SetToolTip(Me.Btn_Operator_ParOpen, "Abre parênteses")
        Me.Btn_Operator_ParOpen.UseVisualStyleBackColor = True
        '
        'Txt_Filter_System
        '
        Me.Txt_Filter_System.Location = New System.Drawing.Point(284, 4)
        Me.Txt_Filter_System.Multiline = True
        Me.Txt_Filter_System.Name = "Txt_Filter_System"
        Me.Txt_Filter_System.ReadOnly = True
        Me.Txt_Filter_System.Size = New System.Drawing.Size(199, 112)
        Me.Txt_Filter_System.TabIndex = 1
        '
        'Pnl_Fields
        '
        Me.Pnl_Fields.Controls.Add(Me.Lvw_Table)
        Me.Pnl_Fields.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pnl_Fields.Location = New System.Drawing.Point(4, 4)
        Me.Pnl_Fields.Name = "Pnl_Fields"
        Me.Pnl_Fields.Padding = New System.Windows.Forms.Padding(4)
        Me.Pnl_Fields.Size = New System.Drawing.Size(568, 477)
        Me.Pnl_Fields.TabIndex = 0
        '
        'Lvw_Table
        '
        Me.Lvw_Table.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.Lvw_Table.Alignment = System.Windows.Forms.ListViewAlignment.SnapToGrid
        Me.Lvw_Table.AutoArrange = False
        Me.Lvw_Table.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Lvw_Table_Chr_Column_Fried, Me.Lvw_Table_Chr_Column_Name, Me.Lvw_Table_Chr_Column_Type, Me.Lvw_Table_Chr_Character_Length, Me.Lvw_Table_Chr_Numeric_Precision, Me.Lvw_Table_Chr_Numeric_Scale, Me.Lvw_Table_Chr_Column_Comment})
        Me.Lvw_Table.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lvw_Table.FullRowSelect = True
        Me.Lvw_Table.GridLines = True
        Me.Lvw_Table.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.Lvw_Table.HideSelection = False
        Me.Lvw_Table.Location = New System.Drawing.Point(4, 4)
        Me.Lvw_Table.MultiSelect = False
        Me.Lvw_Table.Name = "Lvw_Table"
        Me.Lvw_Table.Size = New System.Drawing.Size(560, 469)
        Me.Lvw_Table.TabIndex = 0
        Me.Lvw_Table.UseCompatibleStateImageBehavior = False
        Me.Lvw_Table.View = System.Windows.Forms.View.Details
        '
        'Lvw_Table_Chr_Column_Fried
        '
        Me.Lvw_Table_Chr_Column_Fried.Text = "Campo"
        Me.Lvw_Table_Chr_Column_Fried.Width = 535
        '
        'Lvw_Table_Chr_Column_Name
        '
        Me.Lvw_Table_Chr_Column_Name.Text = "Name"
        Me.Lvw_Table_Chr_Column_Name.Width = 0
        '
        'Lvw_Table_Chr_Column_Type
        '
        Me.Lvw_Table_Chr_Column_Type.Text = "Type"
        Me.Lvw_Table_Chr_Column_Type.Width = 0
        '
        'Lvw_Table_Chr_Character_Length
        '
        Me.Lvw_Table_Chr_Character_Length.DisplayIndex = 4
        Me.Lvw_Table_Chr_Character_Length.Text = "Lenght"
        Me.Lvw_Table_Chr_Character_Length.Width = 0
        '
        'Lvw_Table_Chr_Numeric_Precision
        '
        Me.Lvw_Table_Chr_Numeric_Precision.DisplayIndex = 5
        Me.Lvw_Table_Chr_Numeric_Precision.Text = "Precision"
        Me.Lvw_Table_Chr_Numeric_Precision.Width = 0
        '
        'Lvw_Table_Chr_Numeric_Scale
        '
        Me.Lvw_Table_Chr_Numeric_Scale.DisplayIndex = 6
        Me.Lvw_Table_Chr_Numeric_Scale.Text = "Scale"
        Me.Lvw_Table_Chr_Numeric_Scale.Width = 0
        '
        'Lvw_Table_Chr_Column_Comment
        '
        Me.Lvw_Table_Chr_Column_Comment.DisplayIndex = 3
        Me.Lvw_Table_Chr_Column_Comment.Text = "Comment"
        Me.Lvw_Table_Chr_Column_Comment.Width = 0
        '
        'Cbx_Filter
        '
        Me.Cbx_Filter.FormattingEnabled = True
        Me.Cbx_Filter.Location = New System.Drawing.Point(8, 17)
        Me.Cbx_Filter.Name = "Cbx_Filter"
        Me.Cbx_Filter.Size = New System.Drawing.Size(587, 23)
        Me.Cbx_Filter.TabIndex = 1
        Me.Cbx_Filter.TabStop = False
        '
        'Sts_Information
        '
        Me.Sts_Information.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sts_Information_Tssl_Description})
        Me.Sts_Information.Location = New System.Drawing.Point(0, 539)
        Me.Sts_Information.Name = "Sts_Information"
        Me.Sts_Information.Size = New System.Drawing.Size(784, 22)
        Me.Sts_Information.SizingGrip = False
        Me.Sts_Information.TabIndex = 3
        Me.Sts_Information.Text = "Informação"
        '
        'Sts_Information_Tssl_Description
        '
        Me.Sts_Information_Tssl_Description.AutoSize = False
        Me.Sts_Information_Tssl_Description.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Sts_Information_Tssl_Description.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sts_Information_Tssl_Description.ForeColor = System.Drawing.Color.Blue
        Me.Sts_Information_Tssl_Description.Name = "Sts_Information_Tssl_Description"
        Me.Sts_Information_Tssl_Description.Size = New System.Drawing.Size(780, 17)
        Me.Sts_Information_Tssl_Description.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'Tsp_Tool_Bars
        '
        Me.Tsp_Tool_Bars.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Tsp_Tool_Bars.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.Tsp_Tool_Bars.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsp_Tool_Bars_Tsb_Close, Me.Tsp_Tool_Bars_Tss_Separator1, Me.Tsp_Tool_Bars_Tsb_Delete, Me.Tsp_Tool_Bars_Tsb_Save, Me.Tsp_Tool_Bars_Tsb_New})
        Me.Tsp_Tool_Bars.Location = New System.Drawing.Point(0, 0)
        Me.Tsp_Tool_Bars.Name = "Tsp_Tool_Bars"
        Me.Tsp_Tool_Bars.Padding = New System.Windows.Forms.Padding(0, 0, 4, 0)
        Me.Tsp_Tool_Bars.Size = New System.Drawing.Size(784, 54)
        Me.Tsp_Tool_Bars.TabIndex = 2
        Me.Tsp_Tool_Bars.Text = "ToolStrip1"
        '
        'Tsp_Tool_Bars_Tsb_Close
        '
        Me.Tsp_Tool_Bars_Tsb_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tsp_Tool_Bars_Tsb_Close.Image = My.Resources.Resources.home
        Me.Tsp_Tool_Bars_Tsb_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Tool_Bars_Tsb_Close.Name = "Tsp_Tool_Bars_Tsb_Close"
        Me.Tsp_Tool_Bars_Tsb_Close.Size = New System.Drawing.Size(46, 51)
        Me.Tsp_Tool_Bars_Tsb_Close.Text = "&Fechar"
        Me.Tsp_Tool_Bars_Tsb_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tsp_Tool_Bars_Tss_Separator1
        '
        Me.Tsp_Tool_Bars_Tss_Separator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tsp_Tool_Bars_Tss_Separator1.Name = "Tsp_Tool_Bars_Tss_Separator1"
        Me.Tsp_Tool_Bars_Tss_Separator1.Size = New System.Drawing.Size(6, 54)
        '
        'Tsp_Tool_Bars_Tsb_Delete
        '
        Me.Tsp_Tool_Bars_Tsb_Delete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tsp_Tool_Bars_Tsb_Delete.Image = My.Resources.Resources.remove
        Me.Tsp_Tool_Bars_Tsb_Delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Tool_Bars_Tsb_Delete.Name = "Tsp_Tool_Bars_Tsb_Delete"
        Me.Tsp_Tool_Bars_Tsb_Delete.Size = New System.Drawing.Size(46, 51)
        Me.Tsp_Tool_Bars_Tsb_Delete.Text = "&Excluir"
        Me.Tsp_Tool_Bars_Tsb_Delete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tsp_Tool_Bars_Tsb_Save
        '
        Me.Tsp_Tool_Bars_Tsb_Save.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tsp_Tool_Bars_Tsb_Save.Image = My.Resources.Resources.accept
        Me.Tsp_Tool_Bars_Tsb_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Tool_Bars_Tsb_Save.Name = "Tsp_Tool_Bars_Tsb_Save"
        Me.Tsp_Tool_Bars_Tsb_Save.Size = New System.Drawing.Size(42, 51)
        Me.Tsp_Tool_Bars_Tsb_Save.Text = "&Salvar"
        Me.Tsp_Tool_Bars_Tsb_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tsp_Tool_Bars_Tsb_New
        '
        Me.Tsp_Tool_Bars_Tsb_New.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.Tsp_Tool_Bars_Tsb_New.Image = My.Resources.Resources.add
        Me.Tsp_Tool_Bars_Tsb_New.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tsp_Tool_Bars_Tsb_New.Name = "Tsp_Tool_Bars_Tsb_New"
        Me.Tsp_Tool_Bars_Tsb_New.Size = New System.Drawing.Size(40, 51)
        Me.Tsp_Tool_Bars_Tsb_New.Text = "&Novo"
        Me.Tsp_Tool_Bars_Tsb_New.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Frm_Filtro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.Cbx_Filter)
        Me.Controls.Add(Me.Pnl_Manager)
        Me.Controls.Add(Me.Sts_Information)
        Me.Controls.Add(Me.Tsp_Tool_Bars)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Filtro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Filtro"
        Me.Pnl_Manager.ResumeLayout(False)
        Me.Pnl_Query.ResumeLayout(False)
        Me.Pnl_Query.PerformLayout()
        Me.Pnl_Values.ResumeLayout(False)
        Me.Pnl_Value_Text.ResumeLayout(False)
        Me.Pnl_Value_Text.PerformLayout()
        Me.Pnl_True_False.ResumeLayout(False)
        Me.Pnl_True_False.PerformLayout()
        Me.Pnl_Value_DateTime.ResumeLayout(False)
        Me.Pnl_Value_DateTime.PerformLayout()
        Me.Pnl_Buttons_Operator.ResumeLayout(False)
        Me.Pnl_Buttons_Operator.PerformLayout()
        Me.Tlp_Botoes.ResumeLayout(False)
        Me.Tlp_Botoes.PerformLayout()
        Me.Pnl_Fields.ResumeLayout(False)
        Me.Sts_Information.ResumeLayout(False)
        Me.Sts_Information.PerformLayout()
        Me.Tsp_Tool_Bars.ResumeLayout(False)
        Me.Tsp_Tool_Bars.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Pnl_Manager As System.Windows.Forms.Panel
    Friend WithEvents Tlp_Botoes As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Btn_Operator_Less_Equal As System.Windows.Forms.Button
    Friend WithEvents Btn_Operator_ParClose As System.Windows.Forms.Button
    Friend WithEvents Btn_Operator_Less_Than As System.Windows.Forms.Button
    Friend WithEvents Btn_Operator_Different As System.Windows.Forms.Button
    Friend WithEvents Btn_Operator_Bigger_Equal As System.Windows.Forms.Button
    Friend WithEvents Btn_Operator_Equal As System.Windows.Forms.Button
    Friend WithEvents Btn_Operator_Bigger_Then As System.Windows.Forms.Button
    Friend WithEvents Btn_Operator_ParOpen As System.Windows.Forms.Button
    Friend WithEvents Btn_Operator_And As System.Windows.Forms.Button
    Friend WithEvents Btn_Operator_Or As System.Windows.Forms.Button
    Friend WithEvents Btn_Operator_Between As System.Windows.Forms.Button
    Friend WithEvents Btn_Operator_Like As System.Windows.Forms.Button
    Friend WithEvents Ttp_TextoAjuda As System.Windows.Forms.ToolTip
    Friend WithEvents Lvw_Table As System.Windows.Forms.ListView
    Friend WithEvents Lvw_Table_Chr_Column_Fried As System.Windows.Forms.ColumnHeader
    Protected WithEvents Lvw_Table_Chr_Column_Name As System.Windows.Forms.ColumnHeader
    Protected WithEvents Lvw_Table_Chr_Column_Type As System.Windows.Forms.ColumnHeader
    Friend WithEvents Txt_Filter_User As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Filter_System As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Add_Filter As System.Windows.Forms.Button
    Friend WithEvents Btn_Clear_Filter As System.Windows.Forms.Button
    Friend WithEvents Pnl_True_False As System.Windows.Forms.Panel
    Friend WithEvents Rbt_False As System.Windows.Forms.RadioButton
    Friend WithEvents Rbt_True As System.Windows.Forms.RadioButton
    Friend WithEvents Pnl_Value_Text As System.Windows.Forms.Panel
    Friend WithEvents Txt_Value_Text As System.Windows.Forms.TextBox
    Friend WithEvents Pnl_Value_DateTime As System.Windows.Forms.Panel
    Friend WithEvents Dtp_Value As System.Windows.Forms.DateTimePicker
    Friend WithEvents Pnl_Values As System.Windows.Forms.Panel
    Friend WithEvents Pnl_Buttons_Operator As System.Windows.Forms.Panel
    Friend WithEvents Pnl_Fields As System.Windows.Forms.Panel
    Friend WithEvents Pnl_Query As System.Windows.Forms.Panel
    Friend WithEvents Sts_Information As System.Windows.Forms.StatusStrip
    Friend WithEvents Sts_Information_Tssl_Description As System.Windows.Forms.ToolStripStatusLabel
    Protected WithEvents Lvw_Table_Chr_Column_Comment As System.Windows.Forms.ColumnHeader
    Protected WithEvents Lvw_Table_Chr_Character_Length As System.Windows.Forms.ColumnHeader
    Protected WithEvents Lvw_Table_Chr_Numeric_Precision As System.Windows.Forms.ColumnHeader
    Protected WithEvents Lvw_Table_Chr_Numeric_Scale As System.Windows.Forms.ColumnHeader
    Friend WithEvents Lbl_Value_Text As System.Windows.Forms.Label
    Friend WithEvents Lbl_Value_DateTime As System.Windows.Forms.Label
    Friend WithEvents Btn_Execute_Filter_Owner As System.Windows.Forms.Button
    Friend WithEvents Cbx_Filter As System.Windows.Forms.ComboBox
    Friend WithEvents Tsp_Tool_Bars As System.Windows.Forms.ToolStrip
    Friend WithEvents Tsp_Tool_Bars_Tsb_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Tool_Bars_Tsb_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Tool_Bars_Tsb_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tsp_Tool_Bars_Tss_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tsp_Tool_Bars_Tsb_New As System.Windows.Forms.ToolStripButton
End Class
