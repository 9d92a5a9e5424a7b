Namespace Global.Falcon_Dic

    ''' <summary>
    ''' Tabelas do patrimônio (MCPSE) carregadas no início da sessão, cada uma com o código e a
    ''' descrição: tipos de unidade de cadastro (pat_tuc), tipos de bens (pat_tipo_bem) e, de
    ''' pat_tabela_mcpse pela coluna tabela, UAR, tipos de instalação (TI), atributos (A1 a A6) e
    ''' centros modulares (CM).
    ''' </summary>
    Public Module Clas_Patrimony

        Public Cnf_Patrimony_Tuc As New DataTable
        Public Cnf_Patrimony_Uar As New DataTable
        Public Cnf_Patrimony_Ti As New DataTable
        Public Cnf_Patrimony_Atr As New DataTable
        Public Cnf_Patrimony_Cm As New DataTable
        Public Cnf_Patrimony_Type_Property As New DataTable

        Private Function Load_Mcpse(ByVal Tabela As String) As DataTable
            Return Load_Table_Rows("SELECT `id`, `tabela`, `codigo`, `descricao` FROM `pat_tabela_mcpse` WHERE `tabela` LIKE ? ORDER BY `tabela`, `codigo`", Tabela)
        End Function

        Public Sub Init_Thread_Cnf_Patrimony_Tuc()
            Cnf_Patrimony_Tuc = Load_Table_Rows("SELECT `id`, `codigo`, `descricao` FROM `pat_tuc` ORDER BY `codigo`")
        End Sub

        Public Sub Init_Thread_Cnf_Patrimony_Uar()
            Cnf_Patrimony_Uar = Load_Mcpse("UAR")
        End Sub

        Public Sub Init_Thread_Cnf_Patrimony_Ti()
            Cnf_Patrimony_Ti = Load_Mcpse("TI")
        End Sub

        Public Sub Init_Thread_Cnf_Patrimony_Atr()
            Cnf_Patrimony_Atr = Load_Mcpse("A_")
        End Sub

        Public Sub Init_Thread_Cnf_Patrimony_Cm()
            Cnf_Patrimony_Cm = Load_Mcpse("CM")
        End Sub

        Public Sub Init_Thread_Cnf_Patrimony_Type_Property()
            Cnf_Patrimony_Type_Property = Load_Table_Rows("SELECT `id`, `codigo`, `descricao` FROM `pat_tipo_bem` ORDER BY `codigo`")
        End Sub

    End Module

End Namespace
