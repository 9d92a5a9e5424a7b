' Stand-in for Microsoft ActiveX Data Objects (ADODB), written for this project: only the members
' the program calls, handing the real work to the MySqlConnector package. A Recordset is filled
' client-side, so RecordCount, EOF, MoveNext, AbsolutePosition and Fields work as the program reads them.
Imports MySqlConnector

Namespace ADODB

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class [Error]
        Public Property Description As String
        Public Property Number As Integer
    End Class

    Public Class Errors
        Private ReadOnly Lista As New List(Of [Error])

        Public ReadOnly Property Count As Integer
            Get
                Return Lista.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As [Error]
            Get
                Return Lista(CInt(Index))
            End Get
        End Property

        Public Sub Clear()
            Lista.Clear()
        End Sub

        Friend Sub Add(ByVal Ex As Exception)
            Dim Numero As Integer = 0
            ' Number is the MySqlConnector error number, or 0 for any other exception. ADO reports
            ' its own provider error code here.
            If TypeOf Ex Is MySqlException Then Numero = CType(Ex, MySqlException).Number
            Lista.Add(New [Error] With {.Description = Ex.Message, .Number = Numero})
        End Sub
    End Class

    Public Class Connection
        Private Db As MySqlConnection
        Public ReadOnly Property Errors As New Errors

        Public ReadOnly Property State As Integer
            Get
                Return If(Db IsNot Nothing AndAlso Db.State = System.Data.ConnectionState.Open, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Public Sub Open(ByVal ConnectionString As String)
            Errors.Clear()
            Try
                ' The connection string goes straight to MySqlConnector, so it must use that
                ' package's keywords. ADO would take an OLE DB provider string.
                Db = New MySqlConnection(ConnectionString)
                Db.Open()
            Catch ex As Exception
                Errors.Add(ex)
                Db = Nothing
                Throw
            End Try
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then Db.Close()
            Db = Nothing
        End Sub

        ''' <summary>Runs one or more statements; returns the rows affected.</summary>
        Public Function Execute(ByVal CommandText As String, ByVal ParamArray Parameters() As Object) As Integer
            ' ADO's Execute returns a Recordset and reports the affected count through an optional
            ' argument. This one returns the count, and any extra arguments fill the ?
            ' placeholders in order.
            Errors.Clear()
            Try
                Using Cmd As New MySqlCommand(CommandText, Native)
                    AddParameters(Cmd, Parameters)
                    Return Cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Errors.Add(ex)
                Throw
            End Try
        End Function

        Friend Shared Sub AddParameters(ByVal Cmd As MySqlCommand, ByVal Parameters() As Object)
            If Parameters Is Nothing Then Exit Sub
            For Each Value As Object In Parameters
                Cmd.Parameters.Add(New MySqlParameter With {.Value = If(Value, DBNull.Value)})
            Next
        End Sub

        Friend ReadOnly Property Native As MySqlConnection
            Get
                If Db Is Nothing Then Throw New InvalidOperationException("A conexão não está aberta.")
                Return Db
            End Get
        End Property

        Friend Function Fill(ByVal Cmd As MySqlCommand) As System.Data.DataTable
            Errors.Clear()
            Try
                Dim Tabela As New System.Data.DataTable
                Using Adapter As New MySqlDataAdapter(Cmd)
                    Adapter.Fill(Tabela)
                End Using
                Return Tabela
            Catch ex As Exception
                Errors.Add(ex)
                Throw
            End Try
        End Function
    End Class

    ''' <summary>A column of the current row. Used as a value (the `rs!name` form), it converts as its Value, as ADO's default member does.</summary>
    Public Class Field
        Implements IConvertible
        Private ReadOnly Owner As Recordset
        Private ReadOnly Column As Integer

        Friend Sub New(ByVal Owner As Recordset, ByVal Column As Integer)
            Me.Owner = Owner
            Me.Column = Column
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Owner.Table.Columns(Column).ColumnName
            End Get
        End Property

        Public ReadOnly Property Value As Object
            Get
                If Owner.EOF Then Throw New InvalidOperationException("BOF ou EOF é verdadeiro, ou o registro atual foi excluído.")
                Return Owner.Table.Rows(Owner.Position)(Column)
            End Get
        End Property

        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return Convert.GetTypeCode(Value)
        End Function
        Public Function ToBoolean(ByVal Provider As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return Convert.ToBoolean(Value, Provider)
        End Function
        Public Function ToByte(ByVal Provider As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return Convert.ToByte(Value, Provider)
        End Function
        Public Function ToChar(ByVal Provider As IFormatProvider) As Char Implements IConvertible.ToChar
            Return Convert.ToChar(Value, Provider)
        End Function
        Public Function ToDateTime(ByVal Provider As IFormatProvider) As DateTime Implements IConvertible.ToDateTime
            Return Convert.ToDateTime(Value, Provider)
        End Function
        Public Function ToDecimal(ByVal Provider As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return Convert.ToDecimal(Value, Provider)
        End Function
        Public Function ToDouble(ByVal Provider As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return Convert.ToDouble(Value, Provider)
        End Function
        Public Function ToInt16(ByVal Provider As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return Convert.ToInt16(Value, Provider)
        End Function
        Public Function ToInt32(ByVal Provider As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return Convert.ToInt32(Value, Provider)
        End Function
        Public Function ToInt64(ByVal Provider As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return Convert.ToInt64(Value, Provider)
        End Function
        Public Function ToSByte(ByVal Provider As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return Convert.ToSByte(Value, Provider)
        End Function
        Public Function ToSingle(ByVal Provider As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return Convert.ToSingle(Value, Provider)
        End Function
        Public Function ToString(ByVal Provider As IFormatProvider) As String Implements IConvertible.ToString
            Return Convert.ToString(Value, Provider)
        End Function
        Public Function ToUInt16(ByVal Provider As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return Convert.ToUInt16(Value, Provider)
        End Function
        Public Function ToUInt32(ByVal Provider As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return Convert.ToUInt32(Value, Provider)
        End Function
        Public Function ToUInt64(ByVal Provider As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return Convert.ToUInt64(Value, Provider)
        End Function
        Public Function ToType(ByVal ConversionType As Type, ByVal Provider As IFormatProvider) As Object Implements IConvertible.ToType
            Return Convert.ChangeType(Value, ConversionType, Provider)
        End Function
    End Class

    Public Class Fields
        Private ReadOnly Owner As Recordset

        Friend Sub New(ByVal Owner As Recordset)
            Me.Owner = Owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Owner.Table.Columns.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Dim Column As Integer
                If TypeOf Index Is String Then
                    Column = Owner.Table.Columns.IndexOf(CStr(Index))
                    If Column < 0 Then Throw New IndexOutOfRangeException("O item não pode ser encontrado na coleção: " & CStr(Index))
                Else
                    ' A numeric index is not checked here, so an out-of-range column fails only
                    ' when Name or Value is read. ADO fails on the lookup itself.
                    Column = CInt(Index)
                End If
                Return New Field(Owner, Column)
            End Get
        End Property
    End Class

    Public Class Recordset
        Friend Table As System.Data.DataTable
        Friend Position As Integer

        Public ReadOnly Property State As Integer
            Get
                Return If(Table Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        ''' <summary>Runs the query on the connection and keeps its rows; positional ? parameters take Parameters in order.</summary>
        Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection, ByVal ParamArray Parameters() As Object)
            ' In ADO the arguments after the connection are CursorType, LockType and Options. Here
            ' every extra argument is bound as a parameter value instead.
            Using Cmd As New MySqlCommand(Source, ActiveConnection.Native)
                Connection.AddParameters(Cmd, Parameters)
                Table = ActiveConnection.Fill(Cmd)
                Position = 0
            End Using
        End Sub

        Public Sub Close()
            Table = Nothing
            Position = 0
        End Sub

        Public ReadOnly Property RecordCount As Integer
            Get
                ' While open, this is always the full row count, where ADO gives -1 for a
                ' forward-only cursor.
                Return If(Table Is Nothing, -1, Table.Rows.Count)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                Return Table Is Nothing OrElse Position >= Table.Rows.Count
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("BOF ou EOF é verdadeiro.")
            Position += 1
        End Sub

        Public Sub MoveFirst()
            Position = 0
        End Sub

        ''' <summary>1-based position of the current row, as ADO counts it.</summary>
        Public ReadOnly Property AbsolutePosition As Integer
            Get
                ' Past the last row this gives RecordCount + 1, whereas ADO gives adPosEOF (-3).
                Return Position + 1
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                If Table Is Nothing Then Throw New InvalidOperationException("O objeto está fechado.")
                Return New Fields(Me)
            End Get
        End Property

        ''' <summary>A column of the current row (the `rs!name` form).</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Return Fields(Index)
            End Get
        End Property
    End Class

    Public Class RecordsetClass
        Inherits Recordset
    End Class

End Namespace
