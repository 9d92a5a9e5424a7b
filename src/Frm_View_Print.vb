''' <summary>
''' Form whose load handler does nothing; all content comes from its designer.
''' </summary>
Public Class Frm_View_Print

    Private Sub Frm_View_Print_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    
End Class
