' Builds a record filter for one table in a four-step cycle: pick a column, pick an operator,
' enter a value, then join with AND/OR. It keeps two parallel texts: a readable one in
' Txt_Filter_User, and one in Txt_Filter_System built from raw column names, SQL operators and
' quoted literals. Each readable append goes through Add_Filter_User, which advances iint_step and
' iint_cycle, and Rules_Steps then enables only the controls valid for the current step. Picking a
' column stores its type and sizes, and Rule_Field_Value chooses the value panel and the allowed
' comparisons. An owner window must open the form with Table_Name set; a complete formula can be
' saved, deleted and reloaded through Mod_Query, or its system text passed to the owner method
' named in the constructor.
Imports Falcon_Sup
Imports Falcon_Dic

Public Class Frm_Filtro

#Region "Variables"
    ''' <summary>
    ''' The table name drives every metadata lookup and saved-filter query, while the comment only
    ''' appears in the title and the wait message.
    ''' </summary>
    Private istr_table_name As String = String.Empty
    Private istr_table_comment As String = String.Empty
    ''' <summary>
    ''' Current stage of the formula, 1 to 4: column, operator, value, AND/OR. Add_Filter_User wraps
    ''' it from 4 back to 1.
    ''' </summary>
    Private iint_step As Integer = 1
    ''' <summary>
    ''' Number of parts appended since the last clear; it never wraps. Column, operator and value
    ''' bring it from 1 to 4, and each AND/OR plus column, operator and value adds four more, so
    ''' iint_cycle Mod 4 = 0 marks a formula ending on a complete comparison. That is the condition
    ''' for saving and executing.
    ''' </summary>
    Private iint_cycle As Integer = 1
    ''' <summary>
    ''' Type name and sizes of the last column picked in Lvw_Table, read by Rule_Field_Value and by
    ''' the date branch of Btn_Add_Filter_Click; sizes that are not numeric are stored as -1.
    ''' </summary>
    Private istr_type As String = String.Empty
    Private iint_lenght As Integer = 0
    Private iint_precision As Integer = 0
    Private iint_scale As Integer = 0
    ''' <summary>
    ''' Flags for the comparison operators the current column allows; Rule_Field_Value resets them
    ''' for each column and Rules_Steps combines them with step 2. Equal and different have no flag
    ''' and are offered for every type.
    ''' </summary>
    Private lbln_rule_like As Boolean = True
    Private lbln_rule_bigger_then As Boolean = True
    Private lbln_rule_less_than As Boolean = True
    Private lbln_rule_bigger_equal As Boolean = True
    Private lbln_rule_less_equal As Boolean = True
    Private lbln_rule_between As Boolean = True
    ''' <summary>
    ''' Name of an owner method, called late-bound with the system filter text; empty means the
    ''' owner offers none.
    ''' </summary>
    Private istr_method_execute_query_owner As String = String.Empty
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Method_Execute_Query_Owner names the owner method that Btn_Execute_Filter_Owner calls; leave
    ''' it empty when the owner has none.
    ''' </summary>
    Public Sub New(Optional ByVal Method_Execute_Query_Owner As String = "")
        InitializeComponent()
        Me.istr_method_execute_query_owner = Method_Execute_Query_Owner
    End Sub
#End Region
   
#Region "Properties"
    ''' <summary>
    ''' Must be set before the form loads; an empty name makes Load show an error and close the
    ''' form.
    ''' </summary>
    Friend WriteOnly Property Table_Name() As String
        Set(ByVal value As String)
            Me.istr_table_name = value
        End Set
    End Property
    Friend WriteOnly Property Table_Comment() As String
        Set(ByVal value As String)
            Me.istr_table_comment = value
        End Set
    End Property
#End Region

#Region "Methods Form"
    Private Sub Frm_Filtro_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The wait window is shown only while columns and saved filters load, and it closes once
        ' the steps are set.
        With New Frm_Aguarde("Aguarde carregando regras, " & Me.istr_table_comment.ToLower & ",...")
            ' The form only works when opened with an owner, whose icon it reuses and whose method
            ' it calls later.
            If Not Me.Owner Is Nothing Then
                Me.Icon = Me.Owner.Icon
                If Not String.IsNullOrEmpty(Me.istr_table_name) Then
                    .Show(Me)
                    Me.Load_Table_Columns()
                    'Carregar filtros salvos
                    Mod_Query.Load_Cnf_User_Filter(Me.istr_table_name, Cbx_Filter)

                    ' Runs after the columns load so that step 1 starts with only the column list
                    ' enabled.
                    Me.Rules_Steps()
                    .Close()
                Else
                    MessageBox.Show("Não foi definido a tabela!", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Close()
                End If
            Else
                MessageBox.Show("Esta funcionalide somente pode ser chamado por outras janelas!", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
            End If
            ' Runs on every path, after Rules_Steps has set a step title, so the table comment
            ' shows until the next step change replaces it with the step number.
            Me.Text = "Filtro: " & Me.istr_table_comment
        End With
    End Sub
    ''' <summary>
    ''' The owner is brought back to the front and the instance is disposed, so each use needs a new
    ''' form.
    ''' </summary>
    Private Sub Frm_Filtro_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        If Not Me.Owner Is Nothing Then
            Me.Owner.BringToFront()
        End If
        Me.Dispose()
    End Sub
    Private Sub Frm_Filtro_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl shortcuts mirror the toolbar: N new, S save, E delete, F close. SuppressKeyPress
        ' keeps the letter from reaching the focused control.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.N
                    e.SuppressKeyPress = True
                    Me.Tsp_Tool_Bars_Tsb_New.PerformClick()
                Case Keys.S
                    e.SuppressKeyPress = True
                    Me.Tsp_Tool_Bars_Tsb_Save.PerformClick()
                Case Keys.E
                    e.SuppressKeyPress = True
                    Me.Tsp_Tool_Bars_Tsb_Delete.PerformClick()
                Case Keys.F
                    e.SuppressKeyPress = True
                    Me.Tsp_Tool_Bars_Tsb_Close.PerformClick()
            End Select
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    Me.Tsp_Tool_Bars_Tsb_Close.PerformClick()
                ' Enter moves focus to the next tab stop, wrapping and including nested controls,
                ' instead of reaching the focused control as a keystroke.
                Case Keys.Enter
                    e.SuppressKeyPress = True
                    MyBase.SelectNextControl(MyBase.ActiveControl, True, True, True, False)
            End Select
        End If
    End Sub
#End Region

#Region "Tool Bar Methods"
    ''' <summary>
    ''' Clearing the selection and switching to DropDown lets a new filter name be typed. The
    ''' formula texts and counters stay as they are, so the current formula can be saved under the
    ''' new name.
    ''' </summary>
    Private Sub Tsp_Tool_Bars_Tsb_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsp_Tool_Bars_Tsb_New.Click
        With Cbx_Filter
            .SelectedIndex = -1
            .DropDownStyle = ComboBoxStyle.DropDown
        End With
        Me.Rules_Steps()
    End Sub
    Private Sub Tsp_Tool_Bars_Tsb_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsp_Tool_Bars_Tsb_Save.Click
        Dim lint_id As Long = 0
        Dim lstr_name As String = String.Empty

        ' Only a formula ending on a complete comparison can be saved; see iint_cycle.
        If Me.iint_cycle Mod 4 = 0 Then
            With Cbx_Filter
                ' With a saved filter selected, its id and name are passed on; otherwise id 0 and
                ' the typed text go to Save_Cnf_User_Filter.
                If .SelectedIndex >= 0 And Not .SelectedItem Is Nothing Then
                    lint_id = CType(.SelectedItem, Clas_ComboBox_DDS).Id
                    lstr_name = CType(.SelectedItem, Clas_ComboBox_DDS).Text
                Else
                    lint_id = 0
                    lstr_name = .Text
                End If

                ' A blank or whitespace-only name is refused, and focus goes back to the combo.
                If lstr_name.Trim.Length > 0 Then
                    'Salvar filtros
                    If Mod_Query.Save_Cnf_User_Filter(lint_id, lstr_name, Me.istr_table_name, Txt_Filter_User.Text, Txt_Filter_System.Text) Then
                        'Carregar filtros salvos
                        Mod_Query.Load_Cnf_User_Filter(Me.istr_table_name, Cbx_Filter)
                    End If
                Else
                    MessageBox.Show("Você precisa informar ou selecionar o nome do que será utilizado no filtro!", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    .Focus()
                End If
            End With

            ' Refreshes the step controls; the formula texts remain, so they can still be executed
            ' or extended.
            Me.Rules_Steps()
        Else
            MessageBox.Show("A fórmula do fitro está incompleto ou inválido, verifique!", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub Tsp_Tool_Bars_Tsb_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsp_Tool_Bars_Tsb_Delete.Click
        Dim lint_id As Long = 0

        With Cbx_Filter
            ' Does nothing without a selected saved filter. After a successful delete the list is
            ' reloaded, but the formula texts are left in place.
            If .SelectedIndex >= 0 And Not .SelectedItem Is Nothing Then
                lint_id = CType(.SelectedItem, Clas_ComboBox_DDS).Id
                If Mod_Query.Delete_Cnf_User_Filter(lint_id) Then
                    'Carregar filtros salvos
                    Mod_Query.Load_Cnf_User_Filter(Me.istr_table_name, Cbx_Filter)
                End If
            End If
        End With

        Me.Rules_Steps()
    End Sub
    Private Sub Tsp_Tool_Bars_Tsb_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsp_Tool_Bars_Tsb_Close.Click
        Me.Close()
    End Sub
#End Region

#Region "Events Controls"
    ''' <summary>
    ''' Enter in a value control adds the value. Button.PerformClick has no effect while
    ''' Btn_Add_Filter is disabled, which is any step other than 3.
    ''' </summary>
    Private Sub Rbt_True_False_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Rbt_True.KeyDown, Rbt_False.KeyDown
        If Not e.Control Then
            If e.KeyCode = Keys.Enter Then
                Me.Btn_Add_Filter.PerformClick()
            End If
        End If
    End Sub
    Private Sub Dtp_Value_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Dtp_Value.KeyDown
        If Not e.Control Then
            If e.KeyCode = Keys.Enter Then
                Me.Btn_Add_Filter.PerformClick()
            End If
        End If
    End Sub
    Private Sub Txt_Value_Text_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Txt_Value_Text.KeyDown
        If Not e.Control Then
            If e.KeyCode = Keys.Enter Then
                Me.Btn_Add_Filter.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Filters typed characters by the tag Rule_Field_Value set: "C" for text columns, "N" for
    ''' integer columns, and any other tag, the precision;scale pair of a decimal column, goes to
    ''' Decimal_Only. A box with no tag accepts any key.
    ''' </summary>
    Private Sub Txt_Value_Text_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Txt_Value_Text.KeyPress
        With sender
            If Not .Tag Is Nothing Then
                If .Tag = "C" Then
                    Mod_Head.Character_Only_Valid_KeyPress(e)
                ElseIf .Tag = "N" Then
                    Mod_Head.Integer_Only(e.KeyChar, ControlChars.NullChar)
                Else
                    Mod_Head.Decimal_Only(sender, e, 19, 2)
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Applies to decimal tags only; it restores the formatted display that GotFocus removed.
    ''' </summary>
    Private Sub Txt_Value_Text_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Txt_Value_Text.LostFocus
        With sender
            If Not .Tag Is Nothing Then
                If .Tag.ToString <> "C" And .Tag.ToString <> "N" Then
                    Mod_Head.Format_Number_Tag(CType(sender, TextBox))
                End If
            End If
        End With
    End Sub
    Private Sub Txt_Value_Text_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Txt_Value_Text.GotFocus
        With sender
            If Not .Tag Is Nothing Then
                If .Tag.ToString <> "C" And .Tag.ToString <> "N" Then
                    ' The shown text becomes its plain Double value, or 0 when it is not numeric,
                    ' so editing starts from an unformatted number.
                    .Text = CType(IIf(IsNumeric(.Text), .Text, 0), Double)
                End If
            End If
        End With
        ' The whole text is selected for every tag, so typing replaces the old value.
        sender.SelectAll()
    End Sub
    Private Sub Cbx_Filter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cbx_Filter.SelectedIndexChanged
        With sender
            If .SelectedIndex >= 0 And .SelectedItem IsNot Nothing Then
                Me.Txt_Filter_User.Text = CType(.SelectedItem, Clas_ComboBox_DDS).Filter_User
                Me.Txt_Filter_System.Text = CType(.SelectedItem, Clas_ComboBox_DDS).Filter_System
                .DropDownStyle = ComboBoxStyle.DropDownList
                ' A loaded filter is treated as a complete formula so it can be saved or executed
                ' again, or continued with AND/OR. DropDownList keeps its name from being edited while
                ' it is selected.
                Me.iint_cycle = 4
                Me.iint_step = 4
                Me.Rules_Steps()
            Else
                ' With nothing selected, the name becomes editable again so a new name can be
                ' typed.
                .DropDownStyle = ComboBoxStyle.DropDown
            End If
        End With
    End Sub
    Private Sub Lvw_Table_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Lvw_Table.Click
        With sender
            ' Shows the clicked column's comment in the status bar. The sub item indexes come from
            ' the column headers and must follow the order in which Load_Table_Columns adds them.
            Me.Sts_Information_Tssl_Description.Text = .SelectedItems(0).SubItems(Me.Lvw_Table_Chr_Column_Comment.Index).Text
        End With
    End Sub
    Private Sub Lvw_Table_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Lvw_Table.DoubleClick
        With sender.SelectedItems(0)
            ' The readable text gets the friendly name and the system text the column name as
            ' loaded; only Add_Filter_User advances the step, here from 1 to 2.
            Me.Add_Filter_User(" " & .SubItems(Me.Lvw_Table_Chr_Column_Fried.Index).Text)
            Me.Add_Filter_System(" " & .SubItems(Me.Lvw_Table_Chr_Column_Name.Index).Text)
            Me.istr_type = .SubItems(Me.Lvw_Table_Chr_Column_Type.Index).Text
            ' Length, precision or scale that is not numeric is stored as -1. A length past the
            ' Integer range (longtext) is kept at Integer.MaxValue.
            Me.iint_lenght = CType(IIf(IsNumeric(.SubItems(Me.Lvw_Table_Chr_Character_Length.Index).Text), Math.Min(Val(.SubItems(Me.Lvw_Table_Chr_Character_Length.Index).Text), Integer.MaxValue), -1), Integer)
            ' For example, the texts "10" and "2" become precision 10 and scale 2, while an empty
            ' cell is not numeric and becomes -1.
            Me.iint_precision = CType(IIf(IsNumeric(.SubItems(Me.Lvw_Table_Chr_Numeric_Precision.Index).Text), .SubItems(Me.Lvw_Table_Chr_Numeric_Precision.Index).Text, -1), Integer)
            Me.iint_scale = CType(IIf(IsNumeric(.SubItems(Me.Lvw_Table_Chr_Numeric_Scale.Index).Text), .SubItems(Me.Lvw_Table_Chr_Numeric_Scale.Index).Text, -1), Integer)
            Me.Sts_Information_Tssl_Description.Text = .SubItems(Me.Lvw_Table_Chr_Column_Comment.Index).Text
            ' Chooses the value panel and operator flags for the new column type.
            Me.Rule_Field_Value()
            sender.Enabled = False
        End With
    End Sub
    ''' <summary>
    ''' Handles the operator, logic and parenthesis buttons: the button text goes to the readable
    ''' formula and its translation to the system formula, and each click advances both counters
    ''' once through Add_Filter_User.
    ''' </summary>
    Private Sub Btn_Logical_Operator_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Operator_Different.Click, Btn_Operator_Equal.Click, Btn_Operator_Less_Than.Click, Btn_Operator_Less_Equal.Click, Btn_Operator_Bigger_Then.Click, Btn_Operator_Bigger_Equal.Click, Btn_Operator_Between.Click, Btn_Operator_Like.Click, Btn_Operator_And.Click, Btn_Operator_Or.Click, Btn_Operator_ParOpen.Click, Btn_Operator_ParClose.Click
        With sender
            Me.Add_Filter_User(" " & .Text)
            Me.Add_Filter_System(" " & Me.Translate_Operator(.Text))
        End With
    End Sub
    Private Sub Btn_Add_Filter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Add_Filter.Click
        ' A trailing "^" means LIKE was the last part, so the text value becomes a contains-match:
        ' abc becomes *abc* for the user and '%abc%' for the system. Backslashes and single quotes
        ' are doubled, so a'b becomes '%a''b%'. If the text panel is hidden, nothing is added and
        ' the step does not move.
        If Strings.Right(Me.Txt_Filter_User.Text.Trim, 1) = "^" Then
            If Me.Pnl_Value_Text.Visible Then
                Me.Add_Filter_User(" " & "*" & Me.Txt_Value_Text.Text.Trim & "*")
                Me.Add_Filter_System(" " & "'%" & Me.Txt_Value_Text.Text.Trim.Replace("\", "\\").Replace("'", "''") & "%'")
            End If
        Else
            If Me.Pnl_Value_Text.Visible Then
                Me.Add_Filter_User(" " & Me.Txt_Value_Text.Text.Trim)
                If Me.Txt_Value_Text.Tag = "C" Then
                    ' Text values are quoted with the same escaping, so it's becomes 'it''s'.
                    Me.Add_Filter_System(" " & "'" & Me.Txt_Value_Text.Text.Trim.Replace("\", "\\").Replace("'", "''") & "'")
                ElseIf Me.Txt_Value_Text.Tag = "N" Then
                    Dim ldec_value As Decimal = 0
                    ' Integer input is reparsed with the invariant culture and
                    ' NumberStyles.Integer, which allows surrounding spaces and a sign but no
                    ' separators. "007" gives 7, while "1.000" fails and is sent as 0; the
                    ' readable text keeps what was typed.
                    If Not Decimal.TryParse(Me.Txt_Value_Text.Text.Trim, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, ldec_value) Then
                        ldec_value = 0
                    End If
                    Me.Add_Filter_System(" " & ldec_value.ToString(Globalization.CultureInfo.InvariantCulture))
                Else
                    ' Decimal input falls back to 0 when it is not numeric and is formatted by
                    ' Clas_Main.Set_Double_MySql.
                    Me.Add_Filter_System(" " & Clas_Main.Set_Double_MySql(CType(IIf(IsNumeric(Me.Txt_Value_Text.Text), Me.Txt_Value_Text.Text, 0), Double)))
                End If
            ElseIf Me.Pnl_True_False.Visible Then
                ' Bit values read VERDADEIRO or FALSO for the user and 1 or 0 for the system.
                Me.Add_Filter_User(" " & IIf(Me.Rbt_True.Checked, "VERDADEIRO", "FALSO"))
                Me.Add_Filter_System(" " & IIf(Me.Rbt_True.Checked, "1", "0"))
            ElseIf Me.Pnl_Value_DateTime.Visible Then
                ' Dates show as day/month/year, with the time added only for datetime columns. The
                ' system value is quoted after Set_Date_MySql formats it, with time likewise only
                ' for datetime.
                Me.Add_Filter_User(" " & Format(Me.Dtp_Value.Value, "dd/MM/yyyy" & IIf(Me.istr_type = "datetime", " hh:mm:ss", "")))
                Me.Add_Filter_System(" " & "'" & Clas_Main.Set_Date_MySql(Me.Dtp_Value.Value, Me.istr_type = "datetime") & "'")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets both texts and both counters, which returns the form to step 1 with only the column
    ''' list enabled.
    ''' </summary>
    Private Sub Btn_Clear_Filter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Btn_Clear_Filter.Click
        Me.Txt_Filter_User.Clear()
        Me.Txt_Filter_System.Clear()
        Me.iint_step = 1
        Me.iint_cycle = 1
        Me.Rules_Steps()
    End Sub
    Private Sub Btn_Execute_Filter_Owner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Execute_Filter_Owner.Click
        ' Uses the same completeness check as saving; the owner method receives only the system
        ' text.
        If Me.iint_cycle Mod 4 = 0 Then
            If Not String.IsNullOrEmpty(Me.istr_method_execute_query_owner) Then
                ' CallByName resolves the method by name at run time, so the owner needs a method
                ' of that name that accepts one string.
                CallByName(Me.Owner, Me.istr_method_execute_query_owner, CallType.Method, Me.Txt_Filter_System.Text)
            Else
                MessageBox.Show("A tela anterior não possuí suporte para executar o filtro!", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            MessageBox.Show("A fórmula do fitro está incompleto ou inválido, verifique!", Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
#End Region

#Region "Methods"
    Private Sub Add_Filter_User(ByVal Value As String)
        Dim lstr_value As String = String.Empty

        ' Text holding only spaces counts as empty and is replaced rather than appended to. Each
        ' value starts with a space, which keeps the parts apart: "" plus " Nome" gives " Nome".
        lstr_value = CType(IIf(Me.Txt_Filter_User.Text.Trim.Length > 0, Me.Txt_Filter_User.Text, ""), String)
        lstr_value += Value
        Me.Txt_Filter_User.Text = lstr_value
        ' Each part advances both counters once. After an AND/OR the step goes 4 to 5 and wraps to
        ' 1, while the cycle keeps counting.
        Me.iint_step += 1
        Me.iint_cycle += 1
        If Me.iint_step > 4 Then Me.iint_step = 1

        Me.Rules_Steps()
    End Sub
    ''' <summary>
    ''' Same append rule without touching the counters. Callers pair it with Add_Filter_User, so
    ''' both texts gain one part per step.
    ''' </summary>
    Private Sub Add_Filter_System(ByVal Value As String)
        Dim lstr_value As String = String.Empty

        lstr_value = CType(IIf(Me.Txt_Filter_System.Text.Trim.Length > 0, Me.Txt_Filter_System.Text, ""), String)
        lstr_value += Value
        Me.Txt_Filter_System.Text = lstr_value
    End Sub
    Private Sub Rules_Steps()
        ' Sets the title to the step number and enables only the controls for that step: the
        ' column list at 1, the comparisons the type allows at 2, the visible value panel and Add
        ' at 3, AND/OR at 4. The parenthesis buttons are not touched here.
        Me.Text = " Passo: " & Me.iint_step
        Me.Lvw_Table.Enabled = (Me.iint_step = 1)
        Me.Btn_Operator_Bigger_Then.Enabled = (Me.lbln_rule_bigger_then AndAlso Me.iint_step = 2)
        Me.Btn_Operator_Less_Than.Enabled = (Me.lbln_rule_less_than AndAlso Me.iint_step = 2)
        Me.Btn_Operator_Bigger_Equal.Enabled = (Me.lbln_rule_bigger_equal AndAlso Me.iint_step = 2)
        Me.Btn_Operator_Less_Equal.Enabled = (Me.lbln_rule_less_equal AndAlso Me.iint_step = 2)
        Me.Btn_Operator_Equal.Enabled = (Me.iint_step = 2)
        Me.Btn_Operator_Different.Enabled = (Me.iint_step = 2)
        Me.Btn_Operator_Between.Enabled = (Me.lbln_rule_between AndAlso Me.iint_step = 2)
        Me.Btn_Operator_Like.Enabled = (Me.lbln_rule_like AndAlso Me.iint_step = 2)
        If Me.Pnl_Value_Text.Visible Then
            Me.Pnl_Value_Text.Enabled = (Me.iint_step = 3)
        ElseIf Me.Pnl_True_False.Visible Then
            Me.Pnl_True_False.Enabled = (Me.iint_step = 3)
        ElseIf Me.Pnl_Value_DateTime.Visible Then
            Me.Pnl_Value_DateTime.Enabled = (Me.iint_step = 3)
        End If
        Me.Btn_Add_Filter.Enabled = (Me.iint_step = 3)
        Me.Btn_Operator_And.Enabled = (Me.iint_step = 4)
        Me.Btn_Operator_Or.Enabled = (Me.iint_step = 4)
    End Sub
    ''' <summary>
    ''' All comparison flags are reset to allowed before the type switch, so nothing carries over
    ''' from the previous column; LIKE needs no reset because every case sets it.
    ''' </summary>
    Private Sub Rule_Field_Value()
        Me.lbln_rule_bigger_then = True
        Me.lbln_rule_less_than = True
        Me.lbln_rule_bigger_equal = True
        Me.lbln_rule_less_equal = True
        Me.lbln_rule_between = True
        Select Case Me.istr_type
            ' Integer types get numeric key filtering, the precision as maximum length, right
            ' alignment and no LIKE.
            Case "bigint", "int", "tinyint", "smallint" 'Inteiros
                Me.Txt_Value_Text.Tag = "N"
                Me.Txt_Value_Text.MaxLength = Me.iint_precision
                Me.Txt_Value_Text.Text = "0"
                Me.Txt_Value_Text.TextAlign = HorizontalAlignment.Right
                Me.lbln_rule_like = False
            Case "decimal", "double", "numeric" 'Real
                Me.Pnl_Value_Text.Location = Me.Pnl_Value_Text.Location
                ' Decimal types carry "precision;scale" in the tag, such as "10;2", which
                ' Format_Number_Tag and the key handlers read.
                Me.Txt_Value_Text.Tag = Me.iint_precision & ";" & Me.iint_scale
                Me.Txt_Value_Text.Text = "0"
                Mod_Head.Format_Number_Tag(Me.Txt_Value_Text)
                Me.Txt_Value_Text.TextAlign = HorizontalAlignment.Right
                Me.lbln_rule_like = False
            ' Bit columns use the True/False panel, moved onto the text panel's spot, and allow
            ' only equal and different.
            Case "bit" 'Binário
                Me.Pnl_True_False.Location = Me.Pnl_Value_Text.Location
                Me.Rbt_True.Checked = True
                Me.lbln_rule_like = False
                Me.lbln_rule_bigger_then = False
                Me.lbln_rule_less_than = False
                Me.lbln_rule_bigger_equal = False
                Me.lbln_rule_less_equal = False
                Me.lbln_rule_between = False
            ' Date columns use the date panel on the same spot, starting at the value
            ' Clas_MySQL.Get_Date_Hour_MySQL returns; every comparison except LIKE stays allowed.
            Case "datetime" 'Data Completa
                Me.Pnl_Value_DateTime.Location = Me.Pnl_Value_Text.Location
                Me.Dtp_Value.Value = Clas_MySQL.Get_Date_Hour_MySQL()
                Me.lbln_rule_like = False
            Case "date" 'Data
                Me.Pnl_Value_DateTime.Location = Me.Pnl_Value_Text.Location
                Me.Dtp_Value.Value = Clas_MySQL.Get_Date_Hour_MySQL()
                Me.lbln_rule_like = False
            ' Every type not matched above, not just varchar, is treated as text: only LIKE, equal
            ' and different, with the metadata length as maximum length.
            Case Else 'Varchar
                Me.Txt_Value_Text.Tag = "C"
                Me.Txt_Value_Text.MaxLength = Me.iint_lenght
                Me.Txt_Value_Text.Text = ""
                Me.Txt_Value_Text.TextAlign = HorizontalAlignment.Left
                Me.lbln_rule_like = True
                Me.lbln_rule_bigger_then = False
                Me.lbln_rule_less_than = False
                Me.lbln_rule_bigger_equal = False
                Me.lbln_rule_less_equal = False
                Me.lbln_rule_between = False
        End Select
        ' Exactly one value panel ends up visible: True/False for bit, the date panel for date and
        ' datetime, text for everything else.
        Me.Pnl_True_False.Visible = (Me.istr_type = "bit")
        Me.Pnl_Value_DateTime.Visible = (Me.istr_type = "datetime" OrElse Me.istr_type = "date")
        Me.Pnl_Value_Text.Visible = Not (Me.Pnl_Value_DateTime.Visible OrElse Me.Pnl_True_False.Visible)
    End Sub
    Private Function Translate_Operator(ByVal Value As String) As String
        ' Replaces across the whole button text, in order: "E" to AND, "OU" to OR, "^" to LIKE,
        ' "[]" to BETWEEN. Texts such as "=" or parentheses pass through unchanged.
        Return Value.Replace("E", "AND").Replace("OU", "OR").Replace("^", "LIKE").Replace("[]", "BETWEEN")
    End Function
    Private Sub Load_Table_Columns()
        ' Column names arrive as one comma-separated string; backticks are stripped from the table
        ' and column names for every metadata lookup.
        Dim lstr_table_campos() As String = Split(Mod_Search_Setting.Get_Columns_Name_Table_Name(Me.istr_table_name.Replace("`", ""), 0, "", False, False), ",")
        Dim lstr_type As String = String.Empty

        Me.Lvw_Table.Items.Clear()
        If Not lstr_table_campos Is Nothing Then
            For Each lstr_value As String In lstr_table_campos
                lstr_type = Mod_Structure_Table.Get_Data_Type(Me.istr_table_name.Replace("`", ""), lstr_value.Replace("`", ""), "")
                With Me.Lvw_Table
                    ' Blob and longblob columns are left out of the list, so they cannot be
                    ' filtered on.
                    If lstr_type <> "longblob" And lstr_type <> "blob" Then
                        .Items.Add(Mod_Search_Setting.Get_Column_Friend(Me.istr_table_name.Replace("`", ""), lstr_value.Replace("`", ""), ""))
                        ' Sub items go in the order name, type, length, precision, scale, comment,
                        ' matching the header indexes the click handlers use. The name keeps
                        ' whatever quoting it arrived with, and the system filter receives it in
                        ' that form.
                        .Items(.Items.Count - 1).SubItems.Add(lstr_value)
                        .Items(.Items.Count - 1).SubItems.Add(lstr_type)
                        .Items(.Items.Count - 1).SubItems.Add(Mod_Structure_Table.Get_Character_Length(Me.istr_table_name.Replace("`", ""), lstr_value.Replace("`", ""), ""))
                        .Items(.Items.Count - 1).SubItems.Add(Mod_Structure_Table.Get_Numeric_Precision(Me.istr_table_name.Replace("`", ""), lstr_value.Replace("`", ""), ""))
                        .Items(.Items.Count - 1).SubItems.Add(Mod_Structure_Table.Get_Numeric_Scale(Me.istr_table_name.Replace("`", ""), lstr_value.Replace("`", ""), ""))
                        .Items(.Items.Count - 1).SubItems.Add(Mod_Structure_Table.Get_Column_Comment(Me.istr_table_name.Replace("`", ""), lstr_value.Replace("`", ""), ""))
                    End If
                End With
            Next
        End If
    End Sub
#End Region

End Class
