''' <summary>
''' Declares the public class frm_Animacao, whose body here holds no members.
''' </summary>
Public Class frm_Animacao
End Class
