Namespace Global.Falcon_Ttk

    Public Module ModPrincipal

        ''' <summary>
        ''' Entrega ao TatukGIS a licença da empresa corrente, lida da tabela tatukgislicence
        ''' (modPrincipal.GetLicenceTatukGIS pelo id da empresa).
        ''' </summary>
        Public Sub SetLicenseTatukGIS()
            TatukGIS.NDK.TGIS_Utils.SetLicense(Falcon.modPrincipal.GetLicenceTatukGIS(Clas_Main.Empresa.Id_Empresa))
        End Sub
    End Module

End Namespace
