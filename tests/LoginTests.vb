Imports Falcon.My

''' <summary>
''' Janela de login (FrmLogin) e configuração da conexão (Frm_I_BD_Config).
''' </summary>
Public Class LoginTests
    Implements IDisposable

    ''' <summary>
    ''' Full registry path of the program's key, hive included, because Registry.GetValue takes a
    ''' full path; the first test opens the same subkey relative to CurrentUser instead.
    ''' </summary>
    Private Const Chave As String = "HKEY_CURRENT_USER\Software\CalvaBex\Falcon.NET"

    ''' <summary>
    ''' Every test starts connected and with ultimo_acesso cleared for all users, so later checks on
    ''' that column can tell whether a login stamped it.
    ''' </summary>
    Public Sub New()
        Conectar()
        Executar_Sql("UPDATE `nss`.`usuarios` SET `ultimo_acesso` = NULL")
    End Sub

    ''' <summary>
    ''' Closes the forms, then writes the local connection parameters back, so a test that deleted
    ''' the host name or entered a wrong port does not leave that for the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Fechar_Formularios()
        Clas_Main.Save_Mysql_Parameters("127.0.0.1", 3306, "falcon", "falcon")
    End Sub

    Private Shared Sub Executar_Sql(ByVal Sql As String)
        Clas_MySQL.Execute_Param(Sql)
    End Sub

    ''' <summary>
    ''' Uses the default form instance. DoEvents lets pending window messages run before the caller
    ''' fills in the controls.
    ''' </summary>
    Private Shared Function Abrir_Login() As FrmLogin
        Dim Frm As FrmLogin = MyProject.Forms.FrmLogin
        Frm.Show()
        Application.DoEvents()
        Return Frm
    End Function

    ''' <summary>
    ''' The handler is registered before the click so that, if the regional selection dialog opens
    ''' after login, its AcceptButton is pressed. The second DoEvents lets the work after login run.
    ''' </summary>
    Private Shared Sub Entrar(ByVal Usuario As String, ByVal Senha As String)
        Dim Frm As FrmLogin = Abrir_Login()
        Dialogos("Frm_Seleciona_Regional") = Sub(f) f.AcceptButton.PerformClick()
        Frm.Txt_Usuario.Text = Usuario
        Frm.Txt_Senha.Text = Senha
        Frm.Btn_Entrar.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Passing False to DeleteValue means no error is raised when the value is already missing.
    ''' Without a host name, opening the login form leads to the connection form, and Mensagens(0)
    ''' is its notice.
    ''' </summary>
    <Fact>
    Public Sub Primeiro_Inicio_Sem_Parametros_Pede_A_Conexao_E_Volta_Conectado()
        Using Reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\CalvaBex\Falcon.NET")
            Reg.DeleteValue("MySql_Host_Name", False)
        End Using
        Abrir_Login()
        Esperar(Function() MyProject.Forms.Frm_I_BD_Config.Visible)
        Assert.Contains("informações referentes a conexão", Mensagens(0))

        ' Valores errados: a mensagem e o formulário de novo
        With MyProject.Forms.Frm_I_BD_Config
            ' Port 1 makes the connection fail. The test then expects a second message and the
            ' connection form shown again.
            .Txt_Servidor.Text = "127.0.0.1" : .Txt_Porta.Text = "1" : .Txt_Usuario.Text = "falcon" : .Txt_Senha.Text = "falcon"
            .Btn_Salvar.PerformClick()
        End With
        Esperar(Function() Mensagens.Count = 2 AndAlso MyProject.Forms.Frm_I_BD_Config.Visible)
        Assert.Contains("Não foi possível conectar", Mensagens(1))

        ' Valores certos: volta ao login, conectado
        With MyProject.Forms.Frm_I_BD_Config
            .Txt_Porta.Text = "3306"
            .Btn_Salvar.PerformClick()
        End With
        Esperar(Function() MyProject.Forms.FrmLogin.Visible)
        ' 1 is ADO's open state for the connection object.
        Assert.Equal(1, Clas_MySQL.Adodb_Connection.State)
        Assert.Equal("127.0.0.1", MyProject.Forms.FrmLogin.Lbl_Servidor.Text)
    End Sub

    <Fact>
    Public Sub Login_Do_Administrador_E_Do_Usuario_Cadastrado_Abre_A_Janela_Principal()
        Entrar("admin", Clas_Main.Password_Admin)
        Esperar(Function() MyProject.Forms.FrmPrincipal.Visible)
        Assert.Equal("admin", Clas_Main.Usuario.Login)
        Fechar_Formularios()

        ' The second login starts from a fresh connection, the same way the constructor sets one
        ' up.
        Conectar()
        Entrar("operador", "senha123")
        Esperar(Function() MyProject.Forms.FrmPrincipal.Visible)
        Assert.Equal("Operador do Sistema", Clas_Main.Usuario.Name)
        Assert.NotNull(Valor("SELECT `ultimo_acesso` FROM `nss`.`usuarios` WHERE `login` = ?", "operador"))
        ' A successful login stores the last login used under the key in Chave.
        Assert.Equal("operador", Microsoft.Win32.Registry.GetValue(Chave, "UltimoLoginUtilizado", ""))
    End Sub

    <Fact>
    Public Sub Login_Recusado_Mostra_A_Mensagem_De_Cada_Caso()
        ' Each case holds a user, a password and the one message expected. Comparing against a
        ' one-item array means each attempt must show exactly that message and no other.
        Dim Casos = {({"operador", "errada", "A senha digitada está incorreta."}),
                     ({"ninguem", "senha123", "Usuário não encontrado!"}),
                     ({"", "senha123", "Por favor, digite o nome do usuário."}),
                     ({"operador", "", "Por favor, digite a senha."})}
        Dim Frm As FrmLogin = Abrir_Login()
        For Each Caso In Casos
            Mensagens.Clear()
            Frm.Txt_Usuario.Text = Caso(0)
            Frm.Txt_Senha.Text = Caso(1)
            Frm.Btn_Entrar.PerformClick()
            Assert.Equal({Caso(2)}, Mensagens.ToArray)
            Assert.False(MyProject.Forms.FrmPrincipal.Visible)
        Next
        ' The constructor cleared ultimo_acesso, so it must still be Nothing after four refused
        ' attempts.
        Assert.Null(Valor("SELECT `ultimo_acesso` FROM `nss`.`usuarios` WHERE `login` = ?", "operador"))
    End Sub

    <Fact>
    Public Sub Salvar_Usuario_Padrao_Aparece_No_Proximo_Inicio()
        Dim Frm As FrmLogin = Abrir_Login()
        Frm.Txt_Usuario.Text = "perfilado"
        ' A PictureBox has no PerformClick, and OnClick is protected, so it is invoked through
        ' reflection with the Instance and NonPublic flags.
        Frm.Pbx_Salvar.GetType.GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Frm.Pbx_Salvar, {EventArgs.Empty})
        Assert.Contains("`perfilado`", Mensagens(0))
        Frm.Close()
        ' After Close, MyProject.Forms gives a new instance, so the user shown here comes from
        ' what was saved, not from the old text box.
        Assert.Equal("perfilado", Abrir_Login().Txt_Usuario.Text)
    End Sub

    <Fact>
    Public Sub Versao_Nova_Mostra_O_Historico_Uma_Vez()
        Dim Pasta As String = MyProject.Application.Info.DirectoryPath
        Dim Versao As String = Windows.Forms.Application.ProductVersion
        ' version.dat older than ProductVersion makes opening the login show the history. The
        ' first line of historico.txt starts with the current version, followed by its notes.
        IO.File.WriteAllText(IO.Path.Combine(Pasta, "version.dat"), "0.9.0")
        IO.File.WriteAllLines(IO.Path.Combine(Pasta, "historico.txt"), {Versao & "  Versão nova", " - Cadastro de usuários", ""})
        Abrir_Login().Close()
        Assert.Contains("O sistema foi atualizado para a versão " & Versao, Mensagens(0))
        Assert.Contains(" - Cadastro de usuários", Mensagens(0))
        ' Opening rewrites version.dat with the current version, so the second opening shows no
        ' message.
        Assert.Equal(Versao, IO.File.ReadAllText(IO.Path.Combine(Pasta, "version.dat")))

        Mensagens.Clear()
        Abrir_Login()
        Assert.Empty(Mensagens)
    End Sub

    ''' <summary>
    ''' With /u: and /s: the process logs in without the form. The test waits for ultimo_acesso to
    ''' be stamped, with 40 passed to Esperar, then kills the process. Clicking at that point in the
    ''' login window must end the process within 15000 ms.
    ''' </summary>
    <Fact>
    Public Sub Login_Pela_Linha_De_Comando_E_Cancelar_Encerra()
        Using Programa As Process = Iniciar_Programa("/u:operador /s:senha123")
            Esperar(Function() Valor("SELECT `ultimo_acesso` FROM `nss`.`usuarios` WHERE `login` = ?", "operador") IsNot Nothing, 40)
            Programa.Kill()
        End Using
        Using Programa As Process = Iniciar_Programa("")
            Clicar(Esperar_Janela("^Falcon - Login$"), 421, 311)
            Assert.True(Programa.WaitForExit(15000))
        End Using
        ' Versão nova sem historico.txt e /u: sem /s:: o aviso da versão e depois a janela de login
        Dim Pasta As String = MyProject.Application.Info.DirectoryPath
        IO.File.WriteAllText(IO.Path.Combine(Pasta, "version.dat"), "0.9.0")
        IO.File.Delete(IO.Path.Combine(Pasta, "historico.txt"))
        Using Programa As Process = Iniciar_Programa("/u:operador")
            ' xdotool sends Return to the version notice window, and the login window must follow
            ' it.
            Process.Start(New ProcessStartInfo("xdotool", "key --window " & Esperar_Janela("^Falcon.NET$") & " Return") With {.UseShellExecute = False}).WaitForExit()
            Esperar_Janela("^Falcon - Login$")
            Programa.Kill()
        End Using
    End Sub

End Class
