' Stand-in for the GemBox.Spreadsheet component, written for this project: the program only
' calls SpreadsheetInfo.SetLicense, and this stand-in refuses every key.
Namespace GemBox.Spreadsheet

    Public NotInheritable Class SpreadsheetInfo

        Public Shared Sub SetLicense(ByVal Key As String)
            Throw New InvalidOperationException("GemBox.Spreadsheet: chave de licença não aceita.")
        End Sub

    End Class

End Namespace
