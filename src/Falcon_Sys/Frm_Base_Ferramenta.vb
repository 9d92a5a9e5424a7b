Namespace Global.Falcon_Sys

    ''' <summary>
    ''' Base dos formulários das ferramentas e cadastros do sistema: título e tamanho, linha de
    ''' situação no rodapé (mensagens e erros do servidor) e, quando recebe o método do dono, a
    ''' retirada do formulário da lista de janelas abertas ao fechar.
    ''' </summary>
    Public Class Frm_Base_Ferramenta
        Inherits System.Windows.Forms.Form

        Private istr_Method_Exclude_Form_List As String = String.Empty

        Friend Lbl_Status As New Label With {.Dock = DockStyle.Bottom, .Height = 22, .TextAlign = ContentAlignment.MiddleLeft}

        '''<sumary>
        ''' Construtor da Classe
        ''' <para name="Titulo"> Título da janela</param>
        ''' <para name="Method_Exclude_Form_List"> Nome do Método do dono Para Excluír o Formulário da lista</param>
        '''</sumary>
        Public Sub New(ByVal Titulo As String, ByVal Largura As Integer, ByVal Altura As Integer, Optional ByVal Method_Exclude_Form_List As String = "")
            Me.Name = Me.GetType.Name
            Me.Text = Titulo
            Me.ClientSize = New Size(Largura, Altura)
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.KeyPreview = True
            Me.Controls.Add(Lbl_Status)
            istr_Method_Exclude_Form_List = Method_Exclude_Form_List
        End Sub

        ''' <summary>
        ''' Adiciona o controle na posição dada, com o rótulo à esquerda quando houver.
        ''' </summary>
        Protected Function Add_Controle(Of T As Control)(ByVal Controle As T, ByVal X As Integer, ByVal Y As Integer, ByVal Largura As Integer, Optional ByVal Rotulo As String = "") As T
            If Rotulo.Length > 0 Then
                Me.Controls.Add(New Label With {.Text = Rotulo, .Location = New Point(X, Y + 3), .AutoSize = True})
                X += 110
            End If
            Controle.Location = New Point(X, Y)
            Controle.Width = Largura
            Me.Controls.Add(Controle)
            Return Controle
        End Function

        ''' <summary>
        ''' Adiciona a grade ocupando a janela a partir de Y, acompanhando o tamanho da janela.
        ''' </summary>
        Protected Sub Add_Grade(ByVal Grade As DataGridView, ByVal Y As Integer, ByVal Somente_Leitura As Boolean)
            With Grade
                .Location = New Point(8, Y)
                .Size = New Size(Me.ClientSize.Width - 16, Me.ClientSize.Height - Y - Lbl_Status.Height - 4)
                .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                .ReadOnly = Somente_Leitura
                .AllowUserToAddRows = Not Somente_Leitura
                .AllowUserToDeleteRows = Not Somente_Leitura
                .SelectionMode = IIf(Somente_Leitura, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.RowHeaderSelect)
                .MultiSelect = False
            End With
            ' As colunas tomam a largura dos valores a cada nova leitura e podem depois ser ajustadas
            AddHandler Grade.DataBindingComplete, Sub() Grade.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            Me.Controls.Add(Grade)
        End Sub

        ''' <summary>
        ''' Mostra a mensagem na linha de situação (em vermelho quando é um erro).
        ''' </summary>
        Protected Sub Set_Status(ByVal Mensagem As String, Optional ByVal Erro As Boolean = False)
            Lbl_Status.ForeColor = IIf(Erro, Color.Red, SystemColors.ControlText)
            Lbl_Status.Text = Mensagem
        End Sub

        Private Sub Frm_Base_Ferramenta_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
            If Me.Owner IsNot Nothing AndAlso istr_Method_Exclude_Form_List.Trim.Length > 0 Then
                Call CallByName(Me.Owner, istr_Method_Exclude_Form_List, CallType.Method, Me)
            End If
        End Sub

    End Class

End Namespace
