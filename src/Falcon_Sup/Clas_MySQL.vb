Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Conexão com o servidor MySQL/MariaDB e consultas do sistema.
    ''' </summary>
    Public Module Clas_MySQL

#Region "PARÂMETROS DE CONEXÃO"

        Public MySql_Host_Name As String
        Public MySql_Port_Number As Integer
        Public MySql_Schema_Name As String
        Public MySql_User_Name As Object
        Public MySql_PassWord As Object

        ' Indica que uma atualização do banco de dados foi aplicada nesta execução
        Public Exists_Update_BD As Boolean

        Private lcnn_Conexao As New ADODB.Connection

#End Region

#Region "CONEXÃO"

        ''' <summary>
        ''' Conexão ativa com o servidor.
        ''' </summary>
        Public Function Adodb_Connection() As ADODB.Connection
            Return lcnn_Conexao
        End Function

        ''' <summary>
        ''' Abre a conexão com o servidor; retorna False quando não foi possível conectar.
        ''' </summary>
        Public Function Connect(ByVal Host_Name As String, ByVal Port_Number As Integer, ByVal Schema_Name As String, ByVal User_Name As Object, ByVal PassWord As Object) As Boolean
            Dim Str_Conexao As String

            Str_Conexao = "Server=" & Host_Name & ";Port=" & Port_Number & ";User ID=" & CStr(User_Name) & ";Password=" & CStr(PassWord) & ";" &
                          "Character Set=utf8mb4;Allow User Variables=True;Convert Zero DateTime=True;Connection Timeout=10;Pooling=False"
            If Not String.IsNullOrEmpty(Schema_Name) Then
                Str_Conexao &= ";Database=" & Schema_Name
            End If

            Try
                Disconnect()
                lcnn_Conexao.Open(Str_Conexao)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Fecha a conexão com o servidor.
        ''' </summary>
        Public Sub Disconnect()
            If lcnn_Conexao.State = ADODB.ObjectStateEnum.adStateOpen Then
                lcnn_Conexao.Close()
            End If
        End Sub

        ''' <summary>
        ''' Define o schema padrão da conexão (as consultas sem schema passam a usá-lo).
        ''' </summary>
        Public Sub Set_Default_Schema(ByVal Schema_Name As String)
            lcnn_Conexao.Execute("USE `" & Schema_Name.Replace("`", "") & "`")
            MySql_Schema_Name = Schema_Name
        End Sub

        ''' <summary>
        ''' Encerra as operações da sessão antes de a conexão ser fechada.
        ''' </summary>
        Public Sub Finish_Operations()
            ' Registra o fim da sessão do usuário como o seu último acesso
            Try
                Execute_Param("UPDATE `" & Clas_Main.Integracao.BD_Dominio.Replace("`", "") & "`.`usuarios` SET `ultimo_acesso` = NOW() WHERE `id` = ?", Clas_Main.Usuario.Id)
            Catch ex As Exception
                Log_Error("Finish_Operations", ex)
            End Try
        End Sub

#End Region

#Region "CONSULTAS"

        ''' <summary>
        ''' Executa a consulta e devolve os registros em Rst. Retorna False em caso de erro,
        ''' mostrando a mensagem do servidor quando Show_Error é verdadeiro.
        ''' </summary>
        Public Function Query_Consult(ByVal Sql As String, ByRef Rst As ADODB.Recordset, Optional ByVal Show_Error As Boolean = True, Optional ByVal Client_Cursor As Boolean = True) As Boolean
            Return Query_Consult_Param(Sql, Rst, Show_Error)
        End Function

        ''' <summary>
        ''' Executa a consulta com valores passados como parâmetros posicionais (?).
        ''' </summary>
        Public Function Query_Consult_Param(ByVal Sql As String, ByRef Rst As ADODB.Recordset, ByVal Show_Error As Boolean, ByVal ParamArray Valores() As Object) As Boolean
            Try
                If Rst Is Nothing Then Rst = New ADODB.Recordset
                Rst.Open(Sql, lcnn_Conexao, Valores)
                Return True
            Catch ex As Exception
                Log_Error(Sql, ex)
                If Show_Error Then
                    MessageBox.Show("Erro: " & ex.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Executa um comando com valores passados como parâmetros posicionais (?) e retorna as linhas afetadas.
        ''' </summary>
        Public Function Execute_Param(ByVal Sql As String, ByVal ParamArray Valores() As Object) As Integer
            Return lcnn_Conexao.Execute(Sql, Valores)
        End Function

        ''' <summary>
        ''' Data e hora atuais do servidor.
        ''' </summary>
        Public Function Get_Date_Hour_MySQL() As Date
            Dim Rst As New ADODB.Recordset
            If Query_Consult("SELECT NOW() AS `agora`", Rst, False) AndAlso Rst.RecordCount > 0 Then
                Return CDate(Rst.Fields("agora").Value)
            End If
            Return Now
        End Function

        ''' <summary>
        ''' Lê o valor de uma chave da tabela de configurações (Table, no schema Schema ou no
        ''' schema padrão); devolve Default_Value, convertido ao seu tipo, quando a chave não existe.
        ''' </summary>
        Public Function Get_Config(ByVal Key As String, ByVal Default_Value As Object, ByVal Schema As String, ByVal Table As String) As Object
            Dim Rst As New ADODB.Recordset
            Dim Sql As String = "SELECT `valor` FROM " & IIf(String.IsNullOrEmpty(Schema), "", "`" & Schema.Replace("`", "") & "`.") & "`" & Table.Replace("`", "") & "` WHERE `chave` = ?"

            If Query_Consult_Param(Sql, Rst, False, Key) AndAlso Rst.RecordCount > 0 AndAlso Not IsDBNull(Rst.Fields("valor").Value) Then
                Dim Valor As String = CStr(Rst.Fields("valor").Value)
                If Default_Value Is Nothing Then Return Valor
                Select Case Type.GetTypeCode(Default_Value.GetType)
                    Case TypeCode.Boolean
                        Return Valor = "1" OrElse Valor.ToLower = "true" OrElse Valor.ToUpper = "S"
                    Case TypeCode.String
                        Return Valor
                    Case Else
                        Return Convert.ChangeType(Valor, Default_Value.GetType, Globalization.CultureInfo.InvariantCulture)
                End Select
            End If
            Return Default_Value
        End Function

        ''' <summary>
        ''' Grava o valor de uma chave da tabela de configurações.
        ''' </summary>
        Public Sub Set_Config(ByVal Key As String, ByVal Value As Object, ByVal Schema As String, ByVal Table As String)
            Execute_Param("REPLACE INTO " & IIf(String.IsNullOrEmpty(Schema), "", "`" & Schema.Replace("`", "") & "`.") & "`" & Table.Replace("`", "") & "` (`chave`, `valor`) VALUES (?, ?)", Key, CStr(Value))
        End Sub

        ''' <summary>
        ''' Registra o erro no log de erros do sistema (tabela erros do schema padrão).
        ''' </summary>
        Public Sub Log_Error(ByVal Origem As String, ByVal Erro As Exception)
            Try
                If lcnn_Conexao.State = ADODB.ObjectStateEnum.adStateOpen AndAlso Not String.IsNullOrEmpty(Clas_Main.Integracao.BD_Falcon) Then
                    lcnn_Conexao.Execute("INSERT INTO `" & Clas_Main.Integracao.BD_Falcon & "`.`erros` (`data_hora`, `usuario`, `origem`, `mensagem`) VALUES (NOW(), ?, ?, ?)", Clas_Main.Usuario.Login, Left(Origem, 2000), Left(Erro.Message, 2000))
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Aplica no schema o script de atualização do banco de dados que estiver ao lado do
        ''' executável (File_Name), uma única vez: o hash do script aplicado fica na chave
        ''' db_update.hash das configurações do schema. Retorna True quando aplicou o script.
        ''' </summary>
        Public Function Update_Version_Database(ByVal File_Name As String, ByVal Schema As String) As Boolean
            Dim lstr_Arquivo As String = IO.Path.Combine(Application.StartupPath, File_Name)
            If Not IO.File.Exists(lstr_Arquivo) Then Return False

            Dim lstr_Script As String = IO.File.ReadAllText(lstr_Arquivo)
            If lstr_Script.Trim.Length = 0 Then Return False
            Dim lstr_Hash As String
            Using Sha As Security.Cryptography.SHA1 = Security.Cryptography.SHA1.Create()
                lstr_Hash = BitConverter.ToString(Sha.ComputeHash(Text.Encoding.UTF8.GetBytes(lstr_Script))).Replace("-", "")
            End Using
            If CStr(Get_Config("db_update.hash", "", Schema, "configuracoes")) = lstr_Hash Then Return False

            Try
                Set_Default_Schema(Schema)
                lcnn_Conexao.Execute(lstr_Script)
                Set_Config("db_update.hash", lstr_Hash, Schema, "configuracoes")
                Return True
            Catch ex As Exception
                Log_Error(File_Name, ex)
                MessageBox.Show("Erro ao aplicar a atualização do banco de dados (" & File_Name & "): " & ex.Message, Clas_Main.Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Function

#End Region

    End Module

End Namespace
