Partial Public Class frm_Teste
    Inherits System.Windows.Forms.Form

    'Exigido pelo Windows Form Designer

    'Informações da distribuidora
    ''' <summary>
    ''' Initializers run in declaration order before New, so this stays above the lookups that use
    ''' it. With no padrao = 1 row, 0 is used.
    ''' </summary>
    Dim id_distribuidora As Double = Falcon_Sup.Mod_Hand.Get_Value_Field_Table("id", Falcon_Dic.Clas_Objetos.CO_Table_Distribuidora, "padrao = 1", 0, Falcon_Sup.Clas_Main.Integracao.BD_Falcon, False, False)
    Dim sg_distribuidora As String = Falcon_Sup.Mod_Hand.Get_Value_Field_Table("sigla", Falcon_Dic.Clas_Objetos.CO_Table_Distribuidora, "id = " & id_distribuidora, "", Falcon_Sup.Clas_Main.Integracao.BD_Falcon, False, False)
    Dim ds_distribuidora As String = Falcon_Sup.Mod_Hand.Get_Value_Field_Table("descricao", Falcon_Dic.Clas_Objetos.CO_Table_Distribuidora, "id = " & id_distribuidora, "", Falcon_Sup.Clas_Main.Integracao.BD_Falcon, False, False)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
