Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Interface com a base Oracle de origem, alcançada por ODBC com a cadeia de conexão da chave
    ''' oracle.odbc das configurações. Sem essa chave a interface fica desligada.
    ''' </summary>
    Public Class Clas_Oracle

        ' Indica que a interface Oracle está configurada e conectada
        Public Shared Interface_Active As Boolean

        ' Conexão ODBC com a base Oracle
        Public Shared Connection As Odbc.OdbcConnection

        ''' <summary>
        ''' Conecta à base Oracle quando a chave oracle.odbc tem uma cadeia de conexão; senão, ou
        ''' quando a conexão falha (o erro vai para o log), deixa a interface desligada.
        ''' </summary>
        Public Shared Sub Initialize_Conection_Oracle()
            Dim lstr_Conexao As String = CStr(Clas_MySQL.Get_Config("oracle.odbc", "", "", "configuracoes"))

            If Connection IsNot Nothing Then Connection.Close()
            Connection = Nothing
            Interface_Active = False
            If lstr_Conexao.Trim.Length = 0 Then Exit Sub

            Try
                Connection = New Odbc.OdbcConnection(lstr_Conexao)
                Connection.Open()
                Interface_Active = True
            Catch ex As Exception
                Clas_MySQL.Log_Error("Initialize_Conection_Oracle", ex)
                Connection = Nothing
            End Try
        End Sub

    End Class

End Namespace
