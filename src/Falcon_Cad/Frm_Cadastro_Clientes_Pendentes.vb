Namespace Global.Falcon_Cad

    ''' <summary>
    ''' Cadastro dos clientes pendentes (tabela clientes_pendentes): o cadastro genérico sobre a sua
    ''' tabela. O argumento é o Call_Forms da chamada (Id / critério / métodos da lista de janelas) ou
    ''' Nothing.
    ''' </summary>
    Public Class Frm_Cadastro_Clientes_Pendentes
        Inherits Frm_Cadastro

        Public Sub New(ByVal Call_Form As Object)
            MyBase.New(Clas_Objetos.CO_Table_Clientes_Pendentes, "Clientes Pendentes", If(Call_Form Is Nothing, Nothing, CType(Call_Form, Falcon_Dic.Clas_Forms.Call_Forms)))
        End Sub
    End Class

End Namespace
