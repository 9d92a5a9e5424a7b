Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Backup completo: todas as tabelas do schema da regional num arquivo SQL (o mesmo backup das
    ''' tabelas escolhidas, sem a lista).
    ''' </summary>
    Public Class Frm_BD_Backup_Completo
        Inherits Frm_BD_Backup_Tables

        Public Sub New()
            MyBase.New("Backup do Banco de Dados", 100)
            Clb_Tabelas.Visible = False
        End Sub

        Protected Overrides Function Get_Tabelas() As List(Of String)
            Return Clb_Tabelas.Items.Cast(Of String).ToList
        End Function

    End Class

End Namespace
