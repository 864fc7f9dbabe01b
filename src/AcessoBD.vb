' Wraps OleDb setup in small helpers: one opens a connection from a connection string, and the
' others build readers, adapters, commands and DataSets on a connection the caller already holds.
' No helper catches exceptions, so provider and SQL errors reach the caller. The caller owns each
' connection's lifetime, except that closing a reader from cria_DataReader_OleDb also closes its
' connection.
Imports System.Data
Imports System.Data.OleDb

Public Class AcessoBD

#Region "OleDb"

    Public Function Cria_Conexao_OleDb( _
        ByVal strConexao As String _
        ) As IDbConnection

        Dim conexaoOleDb As OleDbConnection
        ' The case-insensitive search for "provider=" is the only check. For "PROVIDER=x;Data
        ' Source=y" the lowered text matches at index 0, so an opened connection is returned.
        ' Otherwise Nothing comes back, and a Nothing string throws at ToLower.
        If strConexao.ToLower.IndexOf("provider=") >= 0 Then
            conexaoOleDb = New OleDbConnection(strConexao)
            conexaoOleDb.Open()
            Return conexaoOleDb
        Else
            '   Não faz nada, cai fora!
            Return Nothing
        End If

    End Function
    ''''''''''''''''''''''''''''''
    '   Cria DataReader OleDb  '
    ''''''''''''''''''''''''''''''
    Public Function cria_DataReader_OleDb( _
            ByVal conexaoOleDb As OleDbConnection, _
            ByVal strSQL As String _
            ) As OleDbDataReader

        Dim comando As OleDbCommand
        Dim drOleDb As OleDbDataReader

        comando = New OleDbCommand(strSQL, conexaoOleDb)
        ' CloseConnection ties the connection to the reader, so the caller must close the reader
        ' to release the connection.
        drOleDb = comando.ExecuteReader(CommandBehavior.CloseConnection)
        comando.Dispose()
        Return drOleDb

    End Function
    '''''''''''''''''''''''''''''''
    '   Cria DataAdapters OleDb   '
    ''''''''''''''''''''''''''''''
    '   Sobrecarga de Métodos     
    '''''''''''''''''''''''''''''''''''''''''''''''''
    '   Primeira instância retorna um OleDbDataAdapter 
    '''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overloads Function cria_DataAdapter_OleDb( _
            ByVal conexaoOleDb As OleDbConnection, _
            ByVal strSQL As String _
            ) As OleDbDataAdapter

        Dim daOleDb As OleDbDataAdapter

        ' The adapter is built but not filled. When Fill runs, it opens a closed connection and
        ' closes it again, but leaves an already open one open.
        daOleDb = New OleDbDataAdapter(strSQL, conexaoOleDb)
        Return daOleDb

    End Function
    ''''''''''''''''''''
    '   Cria DataSet   '
    ''''''''''''''''''''
    Public Overloads Function cria_DataSet_OleDb( _
            ByVal conexaoOleDb As OleDbConnection, _
            ByVal strSQL As String _
            ) As DataSet

        Dim daOleDb As OleDbDataAdapter
        Dim dsOleDb As DataSet
        daOleDb = New OleDbDataAdapter(strSQL, conexaoOleDb)
        dsOleDb = New DataSet
        ' Fill puts the result rows into a new table named Table inside the DataSet.
        daOleDb.Fill(dsOleDb)
        Return dsOleDb

    End Function
    ''''''''''''''''''''''''''''''''
    '   Cria DataSet com Tabela   '
    '''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   Sobrecarga de Métodos 
    '   Segunda instância preenche a tabela passada
    '   como parâmetro e retorna um DataSet novo
    '''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overloads Function cria_DataSet_OleDb( _
            ByVal da As OleDbDataAdapter, _
            ByVal tabela As DataTable _
            ) As DataSet

        Dim ds As DataSet

        ds = New DataSet
        ' The rows go into the caller's table; the DataSet returned is created here and holds no
        ' table from this call.
        da.Fill(tabela)
        Return ds

    End Function
    ''''''''''''''''''''''''''''''
    '   Cria DataSet de Query  '
    '''''''''''''''''''''''''''''''''''''''''''''''''
    '   Sobrecarga de Métodos 
    '   Terceira instância retorna um DataSet 
    '   correspondente ao DataAdapter 
    '   passado como parâmetro
    '''''''''''''''''''''''''''''''''''''''''''''''''
    Public Overloads Function cria_DataSet_OleDb( _
            ByVal da As OleDbDataAdapter _
            ) As DataSet

        Dim ds As DataSet

        ds = New DataSet
        da.Fill(ds)
        Return ds

    End Function
    ''''''''''''''''''''''''''
    '   Cria Comando OleDb   '
    ''''''''''''''''''''''''''
    Public Function cria_Comando_OleDb( _
            ByVal conexao As OleDbConnection, _
            ByVal strSQL As String _
            ) As OleDbCommand

        Dim comando As OleDbCommand
        ' CreateCommand binds the command to this connection, and with CommandType.Text the SQL
        ' runs as written; callers add any parameters afterwards.
        comando = conexao.CreateCommand
        comando.CommandText = strSQL
        comando.CommandType = CommandType.Text
        Return comando

    End Function

    Public Function preencheTabela(ByVal tabela As DataTable, ByVal comando As OleDbCommand, ByVal da As OleDbDataAdapter)
        ' Clearing first makes Fill replace the table's rows rather than append to them. The
        ' command runs once through ExecuteNonQuery and again when Fill uses it as the select
        ' command, so its connection must already be open.
        tabela.Clear()
        comando.ExecuteNonQuery()
        da.SelectCommand = comando
        da.Fill(tabela)
    End Function
#End Region


End Class
