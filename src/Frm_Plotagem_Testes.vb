''' <summary>
''' Declares the public class Frm_Plotagem_Testes, whose body here holds no members.
''' </summary>
Public Class Frm_Plotagem_Testes
End Class
