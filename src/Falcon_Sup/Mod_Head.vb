Namespace Global.Falcon_Sup

    Public Module Mod_Head

        Public Function Remove_Character_Special(p1 As String, p2 As Boolean) As String
            Return Nothing
        End Function

        Public Function Get_First_ToUpper(p1 As String, p2 As Boolean) As String
            Return Nothing
        End Function

        Public Sub Character_Only_Valid_KeyPress(p1 As System.Windows.Forms.KeyPressEventArgs)
        End Sub

        Public Sub Integer_Only(p1 As Char, p2 As Char)
        End Sub

        Public Sub Decimal_Only(p1 As Object, p2 As System.Windows.Forms.KeyPressEventArgs, p3 As Integer, p4 As Integer)
        End Sub

        Public Sub Format_Number_Tag(p1 As System.Windows.Forms.TextBox)
        End Sub

        Public Function Numeric_Only(p1 As Object) As String
            Return Nothing
        End Function

        Public Function Get_Font(p1 As Object, p2 As Single, p3 As Integer, p4 As Integer, p5 As Integer, p6 As Integer) As System.Drawing.Font
            Return Nothing
        End Function
    End Module

End Namespace
