<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_Teste
    Inherits System.Windows.Forms.Form

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
    Friend WithEvents Txt_Uar As System.Windows.Forms.TextBox
#Enable Warning IDE1006 ' Estilo de nomenclatura
#Disable Warning IDE1006 ' Estilo de nomenclatura
    Friend WithEvents Lbl_Uar As System.Windows.Forms.Label
#Enable Warning IDE1006 ' Estilo de nomenclatura
    Friend WithEvents Txt_Ds_A6 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_A6 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_A6 As System.Windows.Forms.Label
    Friend WithEvents Txt_Ds_A5 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_A5 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_A5 As System.Windows.Forms.Label
    Friend WithEvents Txt_Ds_A4 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_A4 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_A4 As System.Windows.Forms.Label
    Friend WithEvents Txt_Ds_A3 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_A3 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_A3 As System.Windows.Forms.Label
    Friend WithEvents Txt_Ds_A2 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_A2 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_A2 As System.Windows.Forms.Label
    Friend WithEvents Txt_Ds_A1 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_A1 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_A1 As System.Windows.Forms.Label
    Friend WithEvents Txt_Ds_Tuc As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Tuc As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Tuc As System.Windows.Forms.Label
    Friend WithEvents Txt_Ds_Cm As System.Windows.Forms.TextBox
    Friend WithEvents Txt_Cm As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_Cm As System.Windows.Forms.Label
    Friend WithEvents Btn_Teste_Mcpse As System.Windows.Forms.Button
    Friend WithEvents Btn_Patrimonio_Ti As System.Windows.Forms.Button
    Friend WithEvents Btn_Patrimonio_Sc As System.Windows.Forms.Button
    Friend WithEvents Btn_Ajusta_Total_Comprimento_Ramal_Ligacao As System.Windows.Forms.Button
    Friend WithEvents Btn_Ajusta_Total_Comprimento_Segmento_Baixa_Tensao As System.Windows.Forms.Button
    Friend WithEvents Btn_Ajusta_Total_Comprimento_Segmento_Media_Tensao As System.Windows.Forms.Button
    Friend WithEvents Btn_Adiciona_Ramais As System.Windows.Forms.Button
    Friend WithEvents Btn_Crypt_Decrypt As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Btn_De_Para_Un_Transformador As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Btn_Frm_Filters_Result As System.Windows.Forms.Button
    ''' <summary>
    ''' A ContextMenuStrip appears only where a control's ContextMenuStrip property points to it or
    ''' where code calls Show on it. Declaring it here does not attach it to anything.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TesteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Btn_Gerar_Laudo As System.Windows.Forms.Button
    Friend WithEvents Btn_Frm_Os_Comercial As System.Windows.Forms.Button
    Friend WithEvents Btn_Dt_Nothing As System.Windows.Forms.Button
    Friend WithEvents Btn_Teste_Form_De_Para As System.Windows.Forms.Button
    Friend WithEvents Btn_Insere_Ramal_Ligacao_Dmv_LN As System.Windows.Forms.Button

    ''' <summary>
    ''' istr_linha is declared with no bounds, so it is Nothing until an array is assigned or it is
    ''' ReDim'd. Reading Length or any element before then throws NullReferenceException. Dim at
    ''' class level is Private, so only this class can reach it.
    ''' </summary>
    Dim istr_linha() As String
End Class
