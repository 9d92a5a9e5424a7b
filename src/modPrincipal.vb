' Provides shared helpers for WinForms screens: an HTTP file download that reports progress to
' optional controls, and MySQL lookups that fill or read combo boxes and fetch single values. The
' data-access routines build SQL text, run it through Falcon_Sup.Clas_MySQL.Query_Consult into an
' ADODB recordset, read it, and close it if it is open. Failures come back as empty results
' instead of exceptions, and DownloadFile returns the error message.
Option Strict Off
Option Explicit On

Imports ADODB
Imports System.Drawing
Imports System.IO
Imports System.Net
Imports System.Data.SqlClient
Imports System.Threading
Imports Falcon_Sup.modPrincipal
Imports Falcon_Dic

Module modPrincipal


    Public Enum TipoUpdate
        Internet
        RedeLocal
    End Enum

    ''' <summary>
    ''' Reads the whole response body into memory and then writes it to pArquivoDestino in one call.
    ''' It returns an empty string on success or the exception message on failure, so callers test
    ''' the result rather than catching exceptions.
    ''' </summary>
    Public Function DownloadFile(ByVal pArquivoOrigem As String, pArquivoDestino As String, Optional ByRef pProgressBar As ProgressBar = Nothing, Optional ByRef pLabelArquivo As Label = Nothing, Optional ByRef pLabelProgresso As Label = Nothing, Optional pProxy As Boolean = False, Optional pProxyHost As String = "", Optional pProxyUser As String = "", Optional pProxyPass As String = "") As String

        Try

            Dim Request As HttpWebRequest = System.Net.HttpWebRequest.Create(pArquivoOrigem)

            If pProxy = True Then

                ' The True argument makes local addresses bypass the proxy, and the given user and
                ' password are sent as the proxy's credentials.
                Dim p = New WebProxy(pProxyHost, True, Nothing, New NetworkCredential(pProxyUser, pProxyPass))

                Request.Proxy = p

            End If

            Using Response As System.Net.HttpWebResponse = Request.GetResponse()
                Dim sr As Stream = Response.GetResponseStream()

                ' 10 seconds timeout
                sr.ReadTimeout = 10000

                ' New Byte(n) has n + 1 elements, so a ContentLength of 1000 gives a 1001-byte buffer.
                ' When the server sends no length, ContentLength is -1, so the body is first read
                ' into memory and the buffer is sized from it.
                Dim Buffer As Byte() = New Byte(CInt(Response.ContentLength)) {}
                Dim bytesToRead As Integer = Buffer.Length
                Dim bytesRead As Integer = 0
                If Response.ContentLength < 0 Then
                    Dim ms As New MemoryStream()
                    sr.CopyTo(ms)
                    ms.Position = 0
                    ' From here the loop reads from the in-memory copy, so progress shows copying
                    ' from memory, not network transfer.
                    sr = ms
                    Buffer = New Byte(CInt(ms.Length)) {}
                    bytesToRead = Buffer.Length
                End If

                If pProgressBar IsNot Nothing Then

                    '  Prepara ProgressBar                           
                    pProgressBar.Minimum = bytesRead
                    ' bytesToRead - 1 equals the body size, so Value reaches Maximum exactly when
                    ' every byte has arrived.
                    pProgressBar.Maximum = bytesToRead - 1

                End If


                If pLabelArquivo IsNot Nothing Then

                    '  Mostra download do arquivo
                    pLabelArquivo.Text = "Baixando arquivo '" & pArquivoOrigem & "'..."

                End If

                ' bytesRead + bytesToRead - 1 always equals the body size. For example, with
                ' ContentLength 1000, after 400 bytes it is 400 + 601 - 1 = 1000.
                If pLabelProgresso IsNot Nothing Then

                    '  Progresso
                    pLabelProgresso.Text = "Progresso: " & Format(bytesRead, "###,###,###,###") & " de " &
                    Format(bytesRead + bytesToRead - 1, "###,###,###,###") & " bytes."

                End If

                ' Because bytesToRead starts one above the body size, the loop normally ends
                ' through the n = 0 check rather than by reaching zero. Each read lands at offset
                ' bytesRead, so the buffer fills contiguously.
                While (bytesToRead > 0)
                    Dim n As Integer = sr.Read(Buffer, bytesRead, bytesToRead)

                    ' Reached EOF, we are done
                    If n = 0 Then
                        Exit While
                    End If

                    bytesRead += n
                    bytesToRead -= n

                    ' Report progress
                    If pProgressBar IsNot Nothing Then

                        pProgressBar.Value = bytesRead

                    End If


                    If pLabelArquivo IsNot Nothing Then

                        '  Mostra download do arquivo
                        pLabelArquivo.Text = "Baixando arquivo '" & pArquivoOrigem & "'..."

                    End If


                    If pLabelProgresso IsNot Nothing Then

                        ' Progresso
                        pLabelProgresso.Text = "Progresso: " & Format(bytesRead, "###,###,###,###") & " de " &
                        Format(bytesRead + bytesToRead - 1, "###,###,###,###") & " bytes."

                    End If

                    ' Pumps pending window messages so the bar and labels repaint while this
                    ' synchronous loop runs on the UI thread.
                    Application.DoEvents()

                End While

                ' FileMode.Create overwrites any existing file. Only bytesRead bytes are written,
                ' so the spare trailing element is left out.
                Using str As New FileStream(pArquivoDestino, FileMode.Create, FileAccess.Write)
                    str.Write(Buffer, 0, bytesRead)
                    sr.Close()
                    str.Close()
                End Using

                Return ""
            End Using

        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Clears the combo and refills it with one item per row of id and text columns from the given
    ''' table. The first item is selected when rows exist.
    ''' </summary>
    Public Sub CarregaTabelaComboBox(ByRef ObjComboBox As ComboBox, ByVal Sql_Tabela As String, Optional ByVal Sql_Coluna_Id As String = "id", Optional ByVal Sql_Coluna_Texto As String = "descricao", Optional ByVal Sql_Condicao As String = "", Optional ByVal Sql_Campo_Ordenacao As String = "descricao", Optional ByVal Sql_TipoOrdenacao As String = "ASC")

        Dim Sql As String = ""
        Dim Rst_Combo As ADODB.Recordset = New ADODB.Recordset

        ObjComboBox.Items.Clear()

        Sql = Sql & "SELECT `" & Sql_Coluna_Id & "`,`" & Sql_Coluna_Texto & "` "
        ' The table is qualified with the database name from Integracao.BD_Falcon, and identifiers
        ' are quoted with MySQL backticks.
        Sql = Sql & "FROM " & Falcon_Sup.Clas_Main.Integracao.BD_Falcon & ".`" & Sql_Tabela & "` "

        If Sql_Condicao.Trim <> "" Then
            ' The condition goes in verbatim, so the caller must supply valid SQL, including any
            ' quoting of values.
            Sql = Sql & " WHERE " & Sql_Condicao & " "
        End If

        ' With defaults and table cidade the text is SELECT `id`,`descricao` FROM <db>.`cidade`
        ' ORDER BY `descricao` ASC.
        Sql = Sql & " ORDER BY " & "`" & Sql_Campo_Ordenacao & "` " & Sql_TipoOrdenacao & " "

            If Falcon_Sup.Clas_MySQL.Query_Consult(Sql, Rst_Combo, True, True) Then
                With Rst_Combo
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then
                        If .RecordCount > 0 Then
                            Do While Not .EOF
                                ' A null id becomes 0 and a null text becomes an empty string, so
                                ' every row yields an item.
                                ObjComboBox.Items.Add(New Clas_ComboBox_DDS(IIf(IsDBNull(.Fields(Sql_Coluna_Id).Value), 0, .Fields(Sql_Coluna_Id).Value), IIf(IsDBNull(.Fields(Sql_Coluna_Texto).Value), "", .Fields(Sql_Coluna_Texto).Value)))
                                .MoveNext()
                            Loop
                            ' An empty result leaves the combo empty with no selection.
                            ObjComboBox.SelectedIndex = 0
                        End If
                        .Close()
                    End If
                End With
            End If

        Rst_Combo = Nothing

    End Sub

    ''' <summary>
    ''' Requires a selected item of type Clas_ComboBox_DDS. With nothing selected, reading Id fails
    ''' with a null reference.
    ''' </summary>
    Public Sub PegaValoresComboBox(ByRef ObjComboBox As ComboBox, ByRef Codigo As Double, ByRef Texto As String, Optional ByRef Modo As Boolean = Nothing)

        Codigo = CType(ObjComboBox.SelectedItem, Clas_ComboBox_DDS).Id
        Texto = CType(ObjComboBox.SelectedItem, Clas_ComboBox_DDS).Text
        Modo = CType(ObjComboBox.SelectedItem, Clas_ComboBox_DDS).Modo

    End Sub

#Region "DECLARAÇÕES DADOS EMPRESA"

    Public Function BuscarDadosEmpresa(ByVal astrParametro As String) As String
        Dim Rst_Empresa As Recordset = New Recordset
        Dim instrSql As String = ""

        BuscarDadosEmpresa = ""
        ' The argument is inserted as given after trimming, so it may be a column or an
        ' expression. For example, razao_social gives SELECT razao_social AS valor FROM empresa.
        instrSql = "SELECT " & Trim(astrParametro) & " AS valor FROM empresa "
            If Falcon_Sup.Clas_MySQL.Query_Consult(instrSql, Rst_Empresa, True, True) Then
                With Rst_Empresa
                    If .RecordCount > 0 Then
                        ' Only the first row is read. A null value turns into an empty string
                        ' through DBNull.ToString.
                        BuscarDadosEmpresa = .Fields("valor").Value.ToString()
                    Else
                        BuscarDadosEmpresa = ""
                    End If
                    If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
                End With
            Else
                BuscarDadosEmpresa = ""
            End If
    End Function


#End Region

#Region "LICENÇAS TATUKGIS"

    ''' <summary>
    ''' Returns the licence column of the row with the given id, or an empty string when there is no
    ''' row, the value is null, the query fails, or an exception occurs.
    ''' </summary>
    Public Function GetLicenceTatukGIS(pId As Integer) As String

        Dim licence As String = ""
        ' pId is an Integer, so only a number is concatenated into the query.
        Dim strSql As String = "SELECT * FROM `tatukgislicence`  WHERE `id` = " & pId

        Dim tTDB1 As New ADODB.Recordset

        Try

                If Falcon_Sup.Clas_MySQL.Query_Consult(strSql, tTDB1, True, True) Then
                    With tTDB1
                        If .State = ADODB.ObjectStateEnum.adStateOpen Then
                            If .RecordCount > 0 Then
                                licence = IIf(IsDBNull(.Fields("licence").Value), "", .Fields("licence").Value)
                            End If
                            .Close()
                        End If
                    End With
                End If

            Return licence

        Catch ex As Exception
            Return ""
        End Try

    End Function


#End Region


End Module
