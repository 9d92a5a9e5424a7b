Imports Falcon_Sup
Imports Falcon_Sys

Partial Public Class frm_Teste
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mostra o que é uma data Nothing: Date.MinValue (01/01/0001), não uma data nula do banco, e
    ''' como ela iria para o MySQL.
    ''' </summary>
    Private Sub Btn_Dt_Nothing_Click(sender As Object, e As EventArgs) Handles Btn_Dt_Nothing.Click
        Dim Dt_Nothing As Date = Nothing

        MessageBox.Show("Data = " & Format(Dt_Nothing, "dd/MM/yyyy HH:mm:ss") & vbCrLf &
                        "Data = Date.MinValue: " & (Dt_Nothing = Date.MinValue) & vbCrLf &
                        "MySQL = " & Clas_Main.Set_Date_MySql(Dt_Nothing, True), Clas_Main.Default_MessageBox_System)
    End Sub

    ''' <summary>
    ''' Abre o cadastro das ordens de serviço comerciais, o mesmo de Operação › OS Comercial.
    ''' </summary>
    Private Sub Btn_Frm_Os_Comercial_Click(sender As Object, e As EventArgs) Handles Btn_Frm_Os_Comercial.Click
        Dim frm_Os As New Falcon_Cad.Frm_Cadastro("os_comercial", "Ordem Serviço Comercial")

        frm_Os.Show(Me)
    End Sub

    ''' <summary>
    ''' Abre o De-Para das unidades transformadoras com este formulário como dono.
    ''' </summary>
    Private Sub Btn_Teste_Form_De_Para_Click(sender As Object, e As EventArgs) Handles Btn_Teste_Form_De_Para.Click
        Dim frm_De_Para As New Frm_DePara_Un_Transformador("")

        frm_De_Para.Show(Me)
    End Sub

End Class
