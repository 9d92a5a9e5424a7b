Imports System.Globalization

Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Dados e rotinas gerais do sistema: usuário, empresa, integração e conversões de valores para o MySQL.
    ''' </summary>
    Public Module Clas_Main

#Region "DECLARAÇÕES"

        Private Const Registry_Key As String = "HKEY_CURRENT_USER\Software\CalvaBex\Falcon.NET"

        ' Senha do administrador interno do sistema (usuário "admin")
        Public ReadOnly Password_Admin As String = "falcon@admin"

        Public System_Name As String
        Public Tables_Prefix As Object
        Public Id_System As Integer
        Public Process_Intialize As Boolean
        Public Default_DDD As String

        Public Integracao As New Clas_Integracao
        Public Usuario As New Clas_Usuario
        Public Empresa As New Clas_Empresa
        Public Gps As New Clas_Gps

        ' Mensagem mostrada quando o executável não está na versão liberada
        Public Message_Finish_Application As String = "A versão deste executável não é a versão liberada para uso. O sistema será encerrado."

        ''' <summary>
        ''' Título das caixas de mensagem do sistema.
        ''' </summary>
        Public ReadOnly Property Default_MessageBox_System As String
            Get
                Return IIf(String.IsNullOrEmpty(System_Name), Application.ProductName, System_Name)
            End Get
        End Property

#End Region

#Region "AMBIENTE"

        ''' <summary>
        ''' Verifica se o .NET Framework 4 está presente; avisa quando não está e Show_Message é verdadeiro.
        ''' </summary>
        Public Function Is_DotNet4_Installed(ByVal Show_Message As Boolean) As Boolean
            Dim Out As Boolean = Environment.Version.Major >= 4
            If Not Out AndAlso Show_Message Then
                MessageBox.Show("É necessário o .NET Framework 4.0 para executar o sistema.", Default_MessageBox_System, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return Out
        End Function

        ''' <summary>
        ''' Identificação da estação e do usuário do sistema operacional.
        ''' </summary>
        Public Function Get_User_Identify() As Object
            Return Environment.MachineName & "\" & Environment.UserName
        End Function

        ''' <summary>
        ''' Lê os parâmetros de conexão gravados no registro (onde também fica o último login).
        ''' </summary>
        Public Sub Set_Mysql_Parameters()
            Clas_MySQL.MySql_Host_Name = Microsoft.Win32.Registry.GetValue(Registry_Key, "MySql_Host_Name", Nothing)
            Clas_MySQL.MySql_Port_Number = CInt(Val(Microsoft.Win32.Registry.GetValue(Registry_Key, "MySql_Port_Number", 0)))
            Clas_MySQL.MySql_User_Name = Microsoft.Win32.Registry.GetValue(Registry_Key, "MySql_User_Name", Nothing)
            Dim Senha As Object = Microsoft.Win32.Registry.GetValue(Registry_Key, "MySql_PassWord", Nothing)
            Clas_MySQL.MySql_PassWord = IIf(Senha Is Nothing, Nothing, Crypt(CStr(Senha)))
        End Sub

        ''' <summary>
        ''' Grava os parâmetros de conexão no registro.
        ''' </summary>
        Public Sub Save_Mysql_Parameters(ByVal Host_Name As String, ByVal Port_Number As Integer, ByVal User_Name As String, ByVal PassWord As String)
            Microsoft.Win32.Registry.SetValue(Registry_Key, "MySql_Host_Name", Host_Name)
            Microsoft.Win32.Registry.SetValue(Registry_Key, "MySql_Port_Number", CStr(Port_Number))
            Microsoft.Win32.Registry.SetValue(Registry_Key, "MySql_User_Name", User_Name)
            Microsoft.Win32.Registry.SetValue(Registry_Key, "MySql_PassWord", Crypt(PassWord))
        End Sub

        ''' <summary>
        ''' Centraliza o formulário sobre o formulário dono.
        ''' </summary>
        Public Sub Center_Form_By_Owner(ByVal Form As Form, ByVal Owner As Form)
            If Owner Is Nothing Then Exit Sub
            Form.StartPosition = FormStartPosition.Manual
            Form.Location = New Point(Owner.Left + (Owner.Width - Form.Width) \ 2, Owner.Top + (Owner.Height - Form.Height) \ 2)
        End Sub

#End Region

#Region "SENHAS"

        ''' <summary>
        ''' Codifica a senha para gravação; aplicada duas vezes devolve o texto original.
        ''' </summary>
        Public Function Crypt(ByVal Text As String) As String
            Dim Chars() As Char = StrReverse(Text).ToCharArray
            For i As Integer = 0 To Chars.Length - 1
                Chars(i) = ChrW(AscW(Chars(i)) Xor &H1F)
            Next
            Return New String(Chars)
        End Function

#End Region

#Region "CONVERSÕES PARA O MYSQL"

        ''' <summary>
        ''' Escapa o texto para uso entre aspas simples numa instrução SQL; Trim_Text remove os espaços das pontas.
        ''' </summary>
        Public Function Set_String_MySql(ByVal Text As String, ByVal Trim_Text As Boolean) As String
            If Text Is Nothing Then Return ""
            If Trim_Text Then Text = Text.Trim
            Return Text.Replace("\", "\\").Replace("'", "''")
        End Function

        ''' <summary>
        ''' Data no formato do MySQL, com a hora quando With_Hour é verdadeiro.
        ''' </summary>
        Public Function Set_Date_MySql(ByVal Value As Date, ByVal With_Hour As Boolean) As String
            Return Format(Value, IIf(With_Hour, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd"))
        End Function

        ''' <summary>
        ''' Número com ponto decimal, como o MySQL o lê.
        ''' </summary>
        Public Function Set_Double_MySql(ByVal Value As Double) As String
            Return Value.ToString(CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Distância entre dois pontos em metros (coordenadas planas), formatada para exibição.
        ''' </summary>
        Public Function Calc_Meters_XY(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double) As String
            Return Format(Math.Sqrt((X2 - X1) ^ 2 + (Y2 - Y1) ^ 2), "#,##0.00") & " m"
        End Function

#End Region

#Region "VERSÃO DO EXECUTÁVEL"

        ''' <summary>
        ''' Verdadeiro quando a versão do executável é ao menos a versão liberada no banco de dados.
        ''' </summary>
        Public ReadOnly Property IsValid_Version_Executable As Boolean
            Get
                Return Validate_Version_Executable(Integracao.BD_Falcon)
            End Get
        End Property

        ''' <summary>
        ''' Compara a versão do executável com a versão liberada (chave versao.executavel das configurações do schema).
        ''' </summary>
        Public Function Validate_Version_Executable(ByVal Schema As String) As Boolean
            Dim Liberada As Version = Nothing
            If Not Version.TryParse(CStr(Clas_MySQL.Get_Config("versao.executavel", "0.0", Schema, "configuracoes")), Liberada) Then
                Return True
            End If
            Return New Version(Application.ProductVersion) >= Liberada
        End Function

#End Region

    End Module

End Namespace
