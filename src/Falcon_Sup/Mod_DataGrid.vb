Namespace Global.Falcon_Sup

    Public Module Mod_DataGrid

        Public Sub Load_Sub_Tables_DataGridView(p1 As String, p2 As Object, p3 As Object, p4 As Object, p5 As Object, p6 As System.Windows.Forms.StatusStrip, p7 As String, p8 As Boolean, p9 As Integer, p10 As Boolean)
        End Sub
    End Module

End Namespace
