' Stand-in for the OLE DB provider (System.Data.OleDb), which Mono does not implement. It holds only
' the members that AcessoBD and Clientes call and hands the real work to SQLite through
' Mono.Data.Sqlite: the connection string as it is, the SQL unchanged.
Imports System.Collections.ObjectModel
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' SQLite keeps each value with its own type, so the type and size given are not used.
    ''' </summary>
    Public Enum OleDbType
        [Integer]
        VarChar
    End Enum

    Public Class OleDbParameter
        Public ReadOnly ParameterName As String
        Public Value As Object

        Public Sub New(ByVal nome As String, ByVal tipo As OleDbType, Optional ByVal tamanho As Integer = 0)
            ParameterName = nome
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits KeyedCollection(Of String, OleDbParameter)

        ''' <summary>
        ''' Keys the parameters by name, so adding a second parameter with a name already in the
        ''' collection throws in this stub, while the real OleDbParameterCollection accepts repeated
        ''' names because OLE DB binds by position.
        ''' </summary>
        Protected Overrides Function GetKeyForItem(ByVal parametro As OleDbParameter) As String
            Return parametro.ParameterName
        End Function
    End Class

    Public Class OleDbConnection
        Implements IDbConnection

        Friend ReadOnly Sqlite As SqliteConnection

        Public Sub New(ByVal strConexao As String)
            Sqlite = New SqliteConnection(strConexao)
        End Sub

        Public Sub Open() Implements IDbConnection.Open
            Sqlite.Open()
        End Sub

        Public Sub Close() Implements IDbConnection.Close
            Sqlite.Close()
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(Nothing, Me)
        End Function

        ''' <summary>
        ''' Through IDbConnection this gives a bare SqliteCommand rather than an OleDbCommand as the
        ''' real class does, so commands made this way skip the positional binding in Comando.
        ''' </summary>
        Private Function CreateIDbCommand() As IDbCommand Implements IDbConnection.CreateCommand
            Return Sqlite.CreateCommand()
        End Function

        Public Property ConnectionString() As String Implements IDbConnection.ConnectionString
            Get
                Return Sqlite.ConnectionString
            End Get
            Set(ByVal Valor As String)
                Sqlite.ConnectionString = Valor
            End Set
        End Property

        Public ReadOnly Property ConnectionTimeout() As Integer Implements IDbConnection.ConnectionTimeout
            Get
                Return Sqlite.ConnectionTimeout
            End Get
        End Property

        Public ReadOnly Property Database() As String Implements IDbConnection.Database
            Get
                Return Sqlite.Database
            End Get
        End Property

        Public ReadOnly Property State() As ConnectionState Implements IDbConnection.State
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Function BeginTransaction() As IDbTransaction Implements IDbConnection.BeginTransaction
            Return Sqlite.BeginTransaction()
        End Function

        Public Function BeginTransaction(ByVal nivel As IsolationLevel) As IDbTransaction Implements IDbConnection.BeginTransaction
            Return Sqlite.BeginTransaction(nivel)
        End Function

        Public Sub ChangeDatabase(ByVal banco As String) Implements IDbConnection.ChangeDatabase
            Sqlite.ChangeDatabase(banco)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public CommandText As String
        Public CommandType As CommandType = CommandType.Text
        Public ReadOnly Parameters As New OleDbParameterCollection
        Private ReadOnly sqlite As SqliteCommand

        Public Sub New(ByVal strSQL As String, ByVal conexao As OleDbConnection)
            CommandText = strSQL
            sqlite = conexao.Sqlite.CreateCommand()
        End Sub

        ''' <summary>
        ''' Binds the parameters as OLE DB does, by position: the n-th marker in the SQL, "?" or a
        ''' name such as "@Nome", takes the n-th parameter added. Markers inside quotes are text.
        ''' </summary>
        Friend Function Comando() As SqliteCommand
            Dim posicao As Integer = 0
            sqlite.CommandText = CommandText
            sqlite.CommandType = CommandType
            sqlite.Parameters.Clear()
            For Each marcador As Match In Regex.Matches(CommandText, "'[^']*'|""[^""]*""|(\?|[@:$]\w+)")
                If marcador.Groups(1).Success Then
                    sqlite.Parameters.Add(New SqliteParameter(If(marcador.Value = "?", Nothing, marcador.Value), Parameters(posicao).Value))
                    posicao += 1
                End If
            Next
            Return sqlite
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Comando().ExecuteNonQuery()
        End Function

        Public Function ExecuteReader(ByVal comportamento As CommandBehavior) As OleDbDataReader
            Return New OleDbDataReader(Comando().ExecuteReader(comportamento))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            sqlite.Dispose()
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly sqlite As SqliteDataReader

        Friend Sub New(ByVal leitor As SqliteDataReader)
            sqlite = leitor
        End Sub

        Public Function Read() As Boolean
            Return sqlite.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal coluna As String) As Object
            Get
                Return sqlite(coluna)
            End Get
        End Property
    End Class

    Public Class OleDbDataAdapter
        Public SelectCommand As OleDbCommand

        Public Sub New(ByVal strSQL As String, ByVal conexao As OleDbConnection)
            SelectCommand = New OleDbCommand(strSQL, conexao)
        End Sub

        Public Function Fill(ByVal ds As DataSet) As Integer
            Return New SqliteDataAdapter(SelectCommand.Comando()).Fill(ds)
        End Function

        Public Function Fill(ByVal tabela As DataTable) As Integer
            Return New SqliteDataAdapter(SelectCommand.Comando()).Fill(tabela)
        End Function
    End Class

End Namespace
