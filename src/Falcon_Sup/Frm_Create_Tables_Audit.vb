Namespace Global.Falcon_Sup

    ''' <summary>
    ''' Cria a auditoria das tabelas marcadas: no schema &lt;regional&gt;_audit uma tabela de mesmo
    ''' nome, com as colunas da tabela e audit_id, audit_operacao (I, U, D), audit_data_hora e
    ''' audit_usuario; e os gatilhos da tabela que gravam nela cada linha incluída, alterada
    ''' (valores novos) e excluída (valores antigos). Lida por Mod_Hand.Visualize_Audit.
    ''' </summary>
    Public Class Frm_Create_Tables_Audit
        Inherits Frm_Base_Lista_Tabelas

        Public Sub New()
            MyBase.New("Cria Auditoria", "Criar auditoria")
        End Sub

        ''' <summary>
        ''' Schema das tabelas de auditoria da regional.
        ''' </summary>
        Public Shared ReadOnly Property Schema_Audit As String
            Get
                ' With a regional schema "abc", this gives "abc_audit".
                Return Clas_Main.Integracao.BD_Falcon & "_audit"
            End Get
        End Property

        Private Sub Btn_Criar_Click(sender As Object, e As EventArgs) Handles Btn_Criar.Click
            Dim lint_Tabelas As Integer = 0

            If Clb_Tabelas.CheckedItems.Count = 0 Then
                Set_Status("Marque as tabelas.", True)
                Exit Sub
            End If

            Try
                ' The audit schema is created once per click, before any audit table goes into it.
                Clas_MySQL.Execute_Param("CREATE DATABASE IF NOT EXISTS " & Falcon_Sys.Bd_Name(Schema_Audit))
                For Each lstr_Tabela As String In Clb_Tabelas.CheckedItems
                    Call Cria_Auditoria(lstr_Tabela)
                    lint_Tabelas += 1
                    ' DoEvents lets the status repaint between tables; it also processes other
                    ' pending input while the loop runs.
                    Set_Status("Criando auditoria: " & lint_Tabelas & " de " & Clb_Tabelas.CheckedItems.Count)
                    Application.DoEvents()
                Next
                Set_Status("Auditoria criada em " & lint_Tabelas & " tabela(s).")
            Catch ex As Exception
                Set_Status(ex.Message, True)
            End Try
        End Sub

        ''' <summary>
        ''' Cria (ou completa com as colunas novas) a tabela de auditoria e recria os gatilhos.
        ''' </summary>
        Private Sub Cria_Auditoria(ByVal Tabela As String)
            Dim lstr_Origem As String = Falcon_Sys.Bd_Name(Clas_Main.Integracao.BD_Falcon) & "." & Falcon_Sys.Bd_Name(Tabela)
            ' The audit table uses the same name as the source table, but in the audit schema.
            Dim lstr_Destino As String = Falcon_Sys.Bd_Name(Schema_Audit) & "." & Falcon_Sys.Bd_Name(Tabela)
            Dim lstr_Sql_Colunas As String = "SELECT `column_name` AS `coluna`, `column_type` AS `tipo` FROM `information_schema`.`columns` WHERE `table_schema` = ? AND `table_name` = ? ORDER BY `ordinal_position`"
            Dim ldtb_Colunas As DataTable = Falcon_Sys.Bd_Get_Table(lstr_Sql_Colunas, Clas_Main.Integracao.BD_Falcon, Tabela)
            ' The same query run against the audit schema; no rows means the audit table does not
            ' exist yet.
            Dim ldtb_Auditoria As DataTable = Falcon_Sys.Bd_Get_Table(lstr_Sql_Colunas, Schema_Audit, Tabela)
            Dim llst_Colunas As List(Of String) = (From Linha As DataRow In ldtb_Colunas.Rows Select CStr(Linha("coluna"))).ToList

            If ldtb_Auditoria.Rows.Count = 0 Then
                ' CREATE ... SELECT ... LIMIT 0 adds the source table's columns after the four
                ' audit columns and copies no rows.
                Clas_MySQL.Execute_Param("CREATE TABLE " & lstr_Destino & " (`audit_id` INT NOT NULL AUTO_INCREMENT PRIMARY KEY, `audit_operacao` CHAR(1) NULL, " &
                                         "`audit_data_hora` DATETIME NULL, `audit_usuario` VARCHAR(100) NULL) SELECT * FROM " & lstr_Origem & " LIMIT 0")
            Else
                ' Colunas incluídas na tabela depois da criação da auditoria
                For Each Linha As DataRow In ldtb_Colunas.Rows
                    ' Columns are matched by name, ignoring case. Only new source columns are
                    ' added; type changes and dropped columns are not carried over.
                    If Not ldtb_Auditoria.Rows.Cast(Of DataRow).Any(Function(a) CStr(a("coluna")).ToLower = CStr(Linha("coluna")).ToLower) Then
                        ' Added as NULL, so audit rows written before the change stay valid.
                        Clas_MySQL.Execute_Param("ALTER TABLE " & lstr_Destino & " ADD COLUMN " & Falcon_Sys.Bd_Name(Linha("coluna")) & " " & Linha("tipo") & " NULL")
                    End If
                Next
            End If

            ' An INSERT or UPDATE records the NEW values and a DELETE records the OLD ones; the
            ' suffix in upper case becomes audit_operacao: I, U or D.
            For Each lobj_Gatilho In {New With {.Sufixo = "i", .Evento = "INSERT", .Linha = "NEW"},
                                      New With {.Sufixo = "u", .Evento = "UPDATE", .Linha = "NEW"},
                                      New With {.Sufixo = "d", .Evento = "DELETE", .Linha = "OLD"}}
                Dim lstr_Gatilho As String = Falcon_Sys.Bd_Name(Clas_Main.Integracao.BD_Falcon) & "." & Falcon_Sys.Bd_Name(Tabela & "_audit_" & lobj_Gatilho.Sufixo)
                Dim lstr_Linha As String = lobj_Gatilho.Linha
                ' The trigger is dropped and created again so it lists the current columns. Table
                ' "cliente" gets the triggers cliente_audit_i, cliente_audit_u and cliente_audit_d
                ' in the regional schema.
                Clas_MySQL.Execute_Param("DROP TRIGGER IF EXISTS " & lstr_Gatilho)
                Clas_MySQL.Execute_Param("CREATE TRIGGER " & lstr_Gatilho & " AFTER " & lobj_Gatilho.Evento & " ON " & lstr_Origem & " FOR EACH ROW " &
                                         "INSERT INTO " & lstr_Destino & " (`audit_operacao`, `audit_data_hora`, `audit_usuario`, " & String.Join(", ", llst_Colunas.Select(AddressOf Falcon_Sys.Bd_Name)) & ") " &
                                         "VALUES ('" & lobj_Gatilho.Sufixo.ToUpper & "', NOW(), USER(), " & String.Join(", ", llst_Colunas.Select(Function(c) lstr_Linha & "." & Falcon_Sys.Bd_Name(c))) & ")")
            Next
        End Sub

    End Class

End Namespace
