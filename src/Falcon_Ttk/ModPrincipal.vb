Namespace Global.Falcon_Ttk

    Public Module ModPrincipal

        Public Sub SetLicenseTatukGIS()
        End Sub
    End Module

End Namespace
