Imports Falcon.My

''' <summary>
''' Início da janela principal (regional, permissões, empresa, carregadores) e os trabalhos da
''' sessão: trocar de regional (F12) e de usuário (F11), fechar, atualização do banco e versão liberada.
''' </summary>
Public Class InicioTests
    Implements IDisposable

    ' db_update.txt ao lado do executável do programa
    Private ReadOnly Arquivo_Db_Update As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(FrmLogin).Assembly.Location), "db_update.txt")

    Public Sub New()
        Conectar()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Fechar_Formularios()
        Conectar()
        Clas_MySQL.Set_Config("versao.executavel", "1.0.0", "", "configuracoes")
        IO.File.Delete(Arquivo_Db_Update)
    End Sub


    ''' <summary>
    ''' Inicia o programa como o README (login do admin pela linha de comando) e o encerra se a ação falhar.
    ''' </summary>
    Private Shared Sub Executar_Programa(ByVal Acao As Action(Of Process))
        Using Programa As Process = Iniciar_Programa("/u:admin /s:" & Clas_Main.Password_Admin)
            Try
                Acao(Programa)
            Finally
                If Not Programa.HasExited Then Programa.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Admin_E_Usuario_Com_Perfil_Chegam_A_Janela_Principal_Carregada()
        Dim P As FrmPrincipal = Entrar("admin", Clas_Main.Password_Admin)
        Assert.Equal("WELDAVIK falcon - Distribuidora de Energia - Regional Centro", P.Text)
        Assert.True(P.MenuManutencao.Available)
        ' O que os carregadores do início leram do banco
        Assert.Equal(15, Clas_Objetos.Layer.Count)
        Assert.Equal(6, Clas_Layer.Get_Layer_Id(Clas_Objetos.Layer_Index.Layer_Segmento_Media_Tensao))
        Assert.Equal(0.0005, Clas_Layer_Dsh.Get_Layer_Dsh_MinScale(6, 1))
        Assert.Equal(6618, CInt(Clas_Main.Gps.Epsg))
        Assert.Equal("65", Clas_Main.Default_DDD)
        Assert.Equal("varchar", Mod_Structure_Table.Get_Data_Type("empresa", "razao_social"))
        ' Acentos da carga (o .ci/run roda db/load.sh sem locale UTF-8)
        Assert.Equal("Sigla da Subestação", Mod_Search_Setting.Get_Column_Friend("subestacao", "sigla", ""))
        ' Lista das janelas abertas: entra ao abrir pelo menu e sai ao fechar
        P.MenuFerramentas_Configuracoes.PerformClick()
        Assert.Equal("Configurações do Sistema", P.Dwg_Formularios.Rows(0).Cells("titulo").Value)
        P.OwnedForms.OfType(Of Falcon_Sys.Frm_Settings_Parameters).Single.Close()
        Assert.Equal(0, P.Dwg_Formularios.Rows.Count)
        Fechar_Formularios()

        Conectar()
        P = Entrar("perfilado", "perfil123")
        Assert.Equal(1, Clas_Main.Usuario.Rule)
        Assert.False(P.MenuManutencao.Available)
        Assert.False(P.MenuBdgd.Available)
        Assert.False(P.MenuCadastros_ContasUsuario.Available)
        Assert.True(P.MenuMapa.Available)
    End Sub

    <Fact>
    Public Sub Cancelar_A_Regional_Encerra_O_Programa()
        Executar_Programa(Sub(Programa)
                              Clicar(Esperar_Janela("Selecione a Regional"), 308, 225)
                              Assert.True(Programa.WaitForExit(20000))
                          End Sub)
    End Sub

    <Fact>
    Public Sub F12_Troca_A_Regional_E_Recarrega_A_Empresa()
        Dim P As FrmPrincipal = Entrar("admin", Clas_Main.Password_Admin)
        ' A empresa da outra regional sem logotipo
        Clas_MySQL.Execute_Param("UPDATE `falcon_sul`.`empresa` SET `logotipo` = NULL")
        Dialogos("Frm_Seleciona_Regional") = Sub(f)
                                                 CType(f, Falcon_Sys.Frm_Seleciona_Regional).Lbx_Regionais.SelectedIndex = 1
                                                 f.AcceptButton.PerformClick()
                                             End Sub
        P.MenuFerramentas_TrocarEmpresa.PerformClick()
        Assert.Equal("WELDAVIK falcon - Distribuidora de Energia - Regional Sul", P.Text)
        Assert.Equal("falcon_sul", Clas_Main.Integracao.BD_Falcon)
        Assert.Equal(2, CInt(Valor("SELECT `id_empresa` FROM `empresa`")))
    End Sub

    <Fact>
    Public Sub F11_Volta_Ao_Login_Um_Novo_Login_Funciona_E_Fechar_Encerra_A_Sessao()
        Dim P As FrmPrincipal = Entrar("admin", Clas_Main.Password_Admin)
        P.MenuFerramentas_TrocarUsuario.PerformClick()
        Esperar(Function() P.IsDisposed AndAlso MyProject.Forms.FrmLogin.Visible)

        P = Entrar("operador", "senha123")
        Assert.Equal("Operador do Sistema", Clas_Main.Usuario.Name)
        Clas_MySQL.Execute_Param("UPDATE `nss`.`usuarios` SET `ultimo_acesso` = NULL WHERE `login` = 'operador'")
        P.Close()
        Assert.Equal(0, Clas_MySQL.Adodb_Connection.State)
        Conectar()
        Assert.NotNull(Valor("SELECT `ultimo_acesso` FROM `nss`.`usuarios` WHERE `login` = 'operador'"))
    End Sub

    <Fact>
    Public Sub Db_Update_Ao_Lado_Do_Executavel_E_Aplicado_Uma_Vez_E_Encerra_O_Programa()
        Dim Marca As String = Now.Ticks.ToString
        IO.File.WriteAllText(Arquivo_Db_Update, "REPLACE INTO `configuracoes` (`chave`, `valor`) VALUES ('teste.inicio', '" & Marca & "');")
        Executar_Programa(Sub(Programa)
                              Clicar(Esperar_Janela("Selecione a Regional"), 216, 225)
                              Esperar_Janela("^Falcon\.NET$")
                              Process.Start(New ProcessStartInfo("xdotool", "key Return") With {.UseShellExecute = False}).WaitForExit()
                              Assert.True(Programa.WaitForExit(20000))
                          End Sub)
        Assert.Equal(Marca, Clas_MySQL.Get_Config("teste.inicio", "", "", "configuracoes"))
        ' O script aplicado fica registrado: a próxima abertura não o aplica de novo
        Assert.Equal(40, CStr(Valor("SELECT `valor` FROM `configuracoes` WHERE `chave` = 'db_update.hash'")).Length)
    End Sub

    <Fact>
    Public Sub Versao_Liberada_Acima_Da_Do_Executavel_Barra_Os_Menus_Com_A_Mensagem()
        Dim P As FrmPrincipal = Entrar("admin", Clas_Main.Password_Admin)
        Clas_MySQL.Set_Config("versao.executavel", "9.0.0", "", "configuracoes")
        ' O portão termina com Sair (End, que encerraria os testes): desabilitado, só a mensagem aparece
        P.MenuCadastros_Sair.Enabled = False
        P.MenuMapa_Mapa.PerformClick()
        Assert.Contains(Clas_Main.Message_Finish_Application, Mensagens)
        Assert.Empty(System.Windows.Forms.Application.OpenForms.OfType(Of Frm_Plotagem))
    End Sub

End Class
