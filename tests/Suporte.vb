Imports System.Reflection
Imports Falcon.My

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Apoio aos testes: conexão com o banco de teste (db/load.sh) e resposta automática às caixas de
''' mensagem e aos diálogos modais que o programa abre.
''' </summary>
Public Module Suporte

    Private Programa_Iniciado As Boolean

    ' Textos das caixas de mensagem mostradas desde o último Limpar
    Public ReadOnly Mensagens As New List(Of String)
    ' Resposta dada às caixas de mensagem
    Public Resposta_Mensagem As DialogResult = DialogResult.OK
    ' Ação executada quando um diálogo modal do tipo indicado (nome do tipo) é aberto
    Public ReadOnly Dialogos As New Dictionary(Of String, Action(Of Form))

    ' Verifica as janelas abertas numa thread à parte e responde na thread de cada janela (de novo, se
    ' a janela continuar aberta 5 segundos depois)
    Private ReadOnly Tmr_Respostas As New Threading.Timer(AddressOf Verificar_Janelas, Nothing, 200, 200)
    Private ReadOnly Respondidas As New Dictionary(Of Form, Date)

    ''' <summary>
    ''' Grava os parâmetros de conexão do banco de teste, conecta e seleciona a regional.
    ''' </summary>
    Public Sub Conectar(Optional ByVal Schema As String = "falcon")
        ' O programa lê o assembly de entrada (nome, versão, pasta): o domínio dos testes passa a tê-lo
        If Not Programa_Iniciado Then
            AppDomain.CurrentDomain.ExecuteAssemblyByName(GetType(Suporte).Assembly.GetName)
            Programa_Iniciado = True
        End If
        Clas_Main.Save_Mysql_Parameters("127.0.0.1", 3306, "falcon", "falcon")
        Clas_Main.Set_Mysql_Parameters()
        Assert.True(Clas_MySQL.Connect(Clas_MySQL.MySql_Host_Name, Clas_MySQL.MySql_Port_Number, "", Clas_MySQL.MySql_User_Name, Clas_MySQL.MySql_PassWord))
        Clas_Main.Integracao.BD_Dominio = "nss"
        Clas_Main.Integracao.BD_Falcon = Schema
        Clas_MySQL.Set_Default_Schema(Schema)
        Limpar()
    End Sub

    ''' <summary>
    ''' Usuário corrente: o administrador interno, com todas as regras.
    ''' </summary>
    Public Sub Entrar_Admin()
        With Clas_Main.Usuario
            .Id = 0 : .Login = "admin" : .Name = "Administrador" : .Menu_Profile = 0
            .Rule_New = True : .Rule_Save = True : .Rule_Delete = True : .Rule_Search = True : .Rule_Print = True
        End With
    End Sub

    ''' <summary>
    ''' Esquece as mensagens e os diálogos registrados.
    ''' </summary>
    Public Sub Limpar()
        SyncLock Respondidas
            Mensagens.Clear()
            Dialogos.Clear()
            Respondidas.Clear()
        End SyncLock
        Resposta_Mensagem = DialogResult.OK
    End Sub

    Private Sub Verificar_Janelas(ByVal Estado As Object)
        Try
            For Each Frm As Form In Application.OpenForms.Cast(Of Form).ToArray
                SyncLock Respondidas
                    If Frm.Visible AndAlso Frm.IsHandleCreated AndAlso (Not Respondidas.ContainsKey(Frm) OrElse Now > Respondidas(Frm).AddSeconds(5)) AndAlso
                       (Frm.GetType.Name = "MessageBoxForm" OrElse Frm.GetType.Name = "Frm_Seleciona_Regional" OrElse Dialogos.ContainsKey(Frm.GetType.Name)) Then
                        Respondidas(Frm) = Now
                        Frm.BeginInvoke(New Action(Of Form)(AddressOf Responder), Frm)
                    End If
                End SyncLock
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Responder(ByVal Frm As Form)
        If Frm.GetType.Name = "MessageBoxForm" Then
            SyncLock Respondidas
                Mensagens.Add(Texto_Mensagem(Frm))
            End SyncLock
            Frm.DialogResult = Resposta_Mensagem
        Else
            Dim Acao As Action(Of Form) = Nothing
            SyncLock Respondidas
                If Dialogos.TryGetValue(Frm.GetType.Name, Acao) Then Dialogos.Remove(Frm.GetType.Name)
            End SyncLock
            ' Sem ação registrada, a regional é confirmada como está (o primeiro item)
            If Acao Is Nothing AndAlso Frm.GetType.Name = "Frm_Seleciona_Regional" Then Acao = Sub(f) f.AcceptButton.PerformClick()
            If Acao IsNot Nothing Then Acao(Frm)
        End If
    End Sub

    Private Function Texto_Mensagem(ByVal Frm As Form) As String
        Dim Campo As FieldInfo = Frm.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(Campo Is Nothing, Frm.Text, CStr(Campo.GetValue(Frm)))
    End Function

    ''' <summary>
    ''' Entra pela janela de login (a regional confirmada como está) e devolve a janela principal carregada.
    ''' </summary>
    Public Function Entrar(Optional ByVal Usuario As String = "admin", Optional ByVal Senha As String = Nothing) As FrmPrincipal
        ' Uma sessão anterior fechada pode ter fechado a conexão que o login já aberto não refaz
        If Clas_MySQL.Adodb_Connection.State <> ADODB.ObjectStateEnum.adStateOpen Then
            Clas_MySQL.Connect(Clas_MySQL.MySql_Host_Name, Clas_MySQL.MySql_Port_Number, "", Clas_MySQL.MySql_User_Name, Clas_MySQL.MySql_PassWord)
        End If
        Dim Frm As FrmLogin = MyProject.Forms.FrmLogin
        Frm.Show()
        Dialogos("Frm_Seleciona_Regional") = Sub(f) f.AcceptButton.PerformClick()
        Frm.Txt_Usuario.Text = Usuario
        Frm.Txt_Senha.Text = If(Senha, Clas_Main.Password_Admin)
        Frm.Btn_Entrar.PerformClick()
        Esperar(Function() MyProject.Forms.FrmPrincipal.Visible)
        Return MyProject.Forms.FrmPrincipal
    End Function

    ''' <summary>Entra e abre Mapa › Mapa; devolve o mapa e o seu visualizador.</summary>
    Public Function Abrir_Mapa(ByRef V As TatukGIS.NDK.WinForms.TGIS_ViewerWnd) As Frm_Plotagem
        Entrar().MenuMapa_Mapa.PerformClick()
        Dim M As Frm_Plotagem = MyProject.Forms.Frm_Plotagem
        Esperar(Function() M.Visible)
        V = M.Tgna_Rose.GIS_Viewer
        Return M
    End Function

    ''' <summary>Chama um evento protegido do controle (OnMouseDown, OnKeyDown, OnDoubleClick ...).</summary>
    Public Sub Evento(ByVal C As Control, ByVal Nome As String, ByVal Args As EventArgs)
        C.GetType.GetMethod(Nome, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public, Nothing, {Args.GetType}, Nothing).Invoke(C, {Args})
    End Sub

    ''' <summary>
    ''' Clica no item de menu e devolve o último formulário aberto do tipo T.
    ''' </summary>
    Public Function Abrir(Of T As Form)(ByVal Item As ToolStripItem) As T
        Item.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T).Last
    End Function

    ''' <summary>
    ''' Processa os eventos da interface até a condição ser verdadeira (falha depois de Segundos).
    ''' </summary>
    Public Sub Esperar(ByVal Condicao As Func(Of Boolean), Optional ByVal Segundos As Integer = 15)
        Dim Limite As Date = Now.AddSeconds(Segundos)
        Do Until Condicao()
            If Now > Limite Then Assert.Fail("Tempo esgotado esperando a condição.")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Primeiro valor da consulta (parâmetros posicionais ?), ou Nothing sem linhas.
    ''' </summary>
    Public Function Valor(ByVal Sql As String, ByVal ParamArray Parametros() As Object) As Object
        Dim Rst As New ADODB.Recordset
        Assert.True(Clas_MySQL.Query_Consult_Param(Sql, Rst, False, Parametros), Sql)
        Return If(Rst.RecordCount > 0 AndAlso Not IsDBNull(Rst.Fields(0).Value), Rst.Fields(0).Value, Nothing)
    End Function

    ''' <summary>
    ''' Inicia o programa (o executável do build) num processo à parte, como o README o inicia.
    ''' </summary>
    Public Function Iniciar_Programa(ByVal Argumentos As String) As Process
        ' O Mono guarda o registro em arquivo: o outro processo só lê o que foi gravado em disco
        Using Chave = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\CalvaBex\Falcon.NET")
            Chave.Flush()
        End Using
        Dim Info As New ProcessStartInfo("mono", """" & GetType(FrmLogin).Assembly.Location & """ " & Argumentos) With {.UseShellExecute = False}
        Info.EnvironmentVariables("LANG") = "pt_BR.UTF-8"
        Info.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Process.Start(Info)
    End Function

    ''' <summary>
    ''' Espera uma janela visível cujo título casa com a expressão dada e devolve o seu identificador no X (xdotool).
    ''' </summary>
    Public Function Esperar_Janela(ByVal Titulo As String, Optional ByVal Segundos As Integer = 30) As String
        Dim Id As String = ""
        Esperar(Function()
                    Dim Busca As Process = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible --name """ & Titulo & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                    Id = Busca.StandardOutput.ReadToEnd.Trim
                    Busca.WaitForExit()
                    Return Id.Length > 0
                End Function, Segundos)
        Return Id.Split(ControlChars.Lf)(0)
    End Function

    ''' <summary>
    ''' Clica no ponto (X, Y) da janela.
    ''' </summary>
    Public Sub Clicar(ByVal Janela As String, ByVal X As Integer, ByVal Y As Integer)
        Process.Start(New ProcessStartInfo("xdotool", "mousemove --window " & Janela & " " & X & " " & Y & " click 1") With {.UseShellExecute = False}).WaitForExit()
    End Sub

    ''' <summary>
    ''' Fecha todos os formulários abertos.
    ''' </summary>
    Public Sub Fechar_Formularios()
        For Each Frm As Form In Application.OpenForms.Cast(Of Form).ToList
            Frm.Dispose()
        Next
        Application.DoEvents()
    End Sub

End Module

''' <summary>
''' Ponto de entrada vazio: faz do assembly dos testes o assembly de entrada do domínio dos testes.
''' </summary>
Public Module Programa
    Public Sub Main()
    End Sub
End Module
