Namespace Global.Falcon_Sup

    Public Module Mod_Hand

        Public Function Get_Value_Field_Table(p1 As String, p2 As String, p3 As String, p4 As Object, p5 As String, p6 As Boolean, p7 As Boolean) As Object
            Return Nothing
        End Function

        Public Sub Visualize_Audit(p1 As System.Windows.Forms.Form, p2 As String, p3 As Integer, p4 As String)
        End Sub
    End Module

End Namespace
