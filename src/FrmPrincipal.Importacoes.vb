Imports Falcon.EDistribuidora.Acerto
Imports Falcon.EDistribuidora.Cadastro
Imports Falcon.EDistribuidora.Documentacao
Imports Falcon.EDistribuidora.Geracao
Imports Falcon.EDistribuidora.Movimento
Imports Falcon.EDistribuidora.Relatorio
Imports Falcon.EDistribuidora.Paginas

Partial Public Class FrmPrincipal
    Inherits System.Windows.Forms.Form

End Class
