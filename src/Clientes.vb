' Maps rows of the Cliente table to a customer object built on AcessoBD, and reads, inserts,
' updates and deletes those rows. Every method reads the connection string from the appSettings
' key "strConexaoBD", opens a connection through the base helper, runs one statement and closes
' the connection. Failures are caught, not thrown: the exception text goes into mErro, read
' through the mError property, so callers must check it after each call. The connection, command
' and adapter fields are shared and reassigned by every call, so two overlapping calls on one
' instance would replace each other's objects.
Imports System
Imports System.Configuration
Imports System.Data
Imports System.Data.OleDb


Public Class Clientes
    Inherits AcessoBD

#Region "Propriedades"

    Public Property Codigo() As Integer
        Get
            Return mCodigo
        End Get
        Set(ByVal Valor As Integer)
            mCodigo = Valor
        End Set
    End Property
    Private mCodigo As Integer

    Public Property Nome() As String
        Get
            Return mNome
        End Get
        Set(ByVal Valor As String)
            mNome = Valor
        End Set
    End Property
    Private mNome As String

    Public Property Endereco() As String
        Get
            Return mEndereco
        End Get
        Set(ByVal Valor As String)
            mEndereco = Valor
        End Set
    End Property
    Private mEndereco As String

    Public Property Cidade() As String
        Get
            Return mCidade
        End Get
        Set(ByVal Valor As String)
            mCidade = Valor
        End Set
    End Property
    Private mCidade As String

    Public Property Estado() As String
        Get
            Return mEstado
        End Get
        Set(ByVal Valor As String)
            mEstado = Valor
        End Set
    End Property
    Private mEstado As String

    Public Property Telefone() As String
        Get
            Return mTelefone
        End Get
        Set(ByVal Valor As String)
            mTelefone = Valor
        End Set
    End Property
    Private mTelefone As String

    Public Property Email() As String
        Get
            Return mEmail
        End Get
        Set(ByVal Valor As String)
            mEmail = Valor
        End Set
    End Property
    Private mEmail As String

    Public Property mError() As String
        Get
            Return mErro
        End Get
        Set(ByVal Valor As String)
            mErro = Valor
        End Set
    End Property
    ''' <summary>
    ''' Written only in the Catch blocks of the methods below and never cleared by them, so a
    ''' message from an earlier failure is still there after a later call succeeds.
    ''' </summary>
    Private mErro As String

    Public Property mClientes() As DataTable
        Get
            Return mTabelaClientes
        End Get
        Set(ByVal Valor As DataTable)
            mTabelaClientes = Valor
        End Set
    End Property
    Private mTabelaClientes As DataTable
#End Region

#Region "Dados"
    ''' <summary>
    ''' Shared by the methods below; each call reassigns the ones it uses, and no method reads a
    ''' value left by a previous call.
    ''' </summary>
    Private strConexaoOleDbOleDb As String
    Private conexaoOleDb As OleDbConnection
    Private comandoOleDb As OleDbCommand
    Private drOleDb As OleDbDataReader
    Private daOleDb As OleDbDataAdapter
    Private dsOleDb As DataSet
#End Region

#Region "Metodos"

    Public Sub lista_Cliente(ByVal Nome As String)
        Dim strConexaoOleDb As String
        Dim strSQL As String
        strConexaoOleDb = ConfigurationSettings.AppSettings("strConexaoBD")
        ' OleDb binds the ? marker by position, so the name "@Nome" given to the parameter only
        ' serves to find it again in the collection.
        strSQL = "SELECT * FROM Cliente WHERE Nome=?"
        Try
            conexaoOleDb = Cria_Conexao_OleDb(strConexaoOleDb)
            comandoOleDb = cria_Comando_OleDb(conexaoOleDb, strSQL)
            comandoOleDb.Parameters.Add(New OleDbParameter("@Nome", OleDbType.VarChar, 50))
            ' A Nothing name is sent as an empty string, which matches only rows whose Nome is
            ' empty text.
            comandoOleDb.Parameters("@Nome").Value = If(Nome, "")
            drOleDb = comandoOleDb.ExecuteReader(CommandBehavior.CloseConnection)
            ' Each matching row overwrites the properties, so with two customers of the same name
            ' the last row read wins. A DBNull column leaves the previous value in place, and with
            ' no match every property keeps what it had.
            Do While drOleDb.Read()
                If Not (IsDBNull(drOleDb("Codigo"))) Then mCodigo = CType(drOleDb("Codigo"), Integer)
                If Not (IsDBNull(drOleDb("Nome"))) Then mNome = CType(drOleDb("Nome"), String)
                If Not (IsDBNull(drOleDb("Endereco"))) Then mEndereco = CType(drOleDb("Endereco"), String)
                If Not (IsDBNull(drOleDb("Cidade"))) Then mCidade = CType(drOleDb("Cidade"), String)
                If Not (IsDBNull(drOleDb("Estado"))) Then mEstado = CType(drOleDb("Estado"), String)
                If Not (IsDBNull(drOleDb("Telefone"))) Then mTelefone = CType(drOleDb("Telefone"), String)
                If Not (IsDBNull(drOleDb("Email"))) Then mEmail = CType(drOleDb("Email"), String)
            Loop
        Catch ex As Exception
            mErro = ex.ToString
            ' If Cria_Conexao_OleDb returned Nothing, the failure comes from cria_Comando_OleDb
            ' and the ?. skips the close. Close is also repeated after End Try, which does nothing
            ' on an already closed connection.
            conexaoOleDb?.Close()
        End Try
        conexaoOleDb?.Close()
    End Sub

    ''' <summary>
    ''' Declared without a return type, so callers receive Object: a DataSet on success, and Nothing
    ''' when the Catch runs and Exit Function is reached.
    ''' </summary>
    Public Function lista_Todos_Clientes()
        Dim strConexaoOleDb As String
        Dim strSQL As String
        strConexaoOleDb = ConfigurationSettings.AppSettings("strConexaoBD")
        strSQL = "SELECT * FROM Cliente"
        Try
            conexaoOleDb = Cria_Conexao_OleDb(strConexaoOleDb)
            daOleDb = cria_DataAdapter_OleDb(conexaoOleDb, strSQL)
            comandoOleDb = cria_Comando_OleDb(conexaoOleDb, strSQL)
            ' Fill finds the connection already open and leaves it open, which is why it is closed
            ' explicitly next.
            dsOleDb = cria_DataSet_OleDb(daOleDb)
            conexaoOleDb.Close()
            Return dsOleDb
        Catch ex As Exception
            mErro = ex.ToString
            conexaoOleDb?.Close()
        End Try
        Exit Function
    End Function

    Public Sub incluirNovoCliente(ByVal Nome As String, ByVal ClienteEndereco As String, ByVal ClienteCidade As String, ByVal ClienteEstado As String, ByVal ClienteTelefone As String, ByVal ClienteEmail As String)
        Dim strConexaoOleDb As String
        Dim strSQL As String
        strConexaoOleDb = ConfigurationSettings.AppSettings("strConexaoBD")
        ' OleDb binds these markers by position, not by name, so the Add calls below must keep the
        ' order of the column list.
        strSQL = "INSERT INTO Cliente(Nome, Endereco, Cidade, Estado, Telefone, Email)" _
                    & "VALUES(@Nome, @Endereco, @Cidade, @Estado, @Telefone, @Email)"

        Try
            conexaoOleDb = Cria_Conexao_OleDb(strConexaoOleDb)
            daOleDb = cria_DataAdapter_OleDb(conexaoOleDb, strSQL)
            comandoOleDb = cria_Comando_OleDb(conexaoOleDb, strSQL)

            comandoOleDb.Parameters.Add(New OleDbParameter("@Nome", OleDbType.VarChar, 50))
            ' Unlike atualizaCliente, values are passed as given, without replacing Nothing by an
            ' empty string. Codigo is not supplied in this statement.
            comandoOleDb.Parameters("@Nome").Value = Nome

            comandoOleDb.Parameters.Add(New OleDbParameter("@Endereco", OleDbType.VarChar, 50))
            comandoOleDb.Parameters("@Endereco").Value = ClienteEndereco

            comandoOleDb.Parameters.Add(New OleDbParameter("@Cidade", OleDbType.VarChar, 50))
            comandoOleDb.Parameters("@Cidade").Value = ClienteCidade

            comandoOleDb.Parameters.Add(New OleDbParameter("@Estado", OleDbType.VarChar, 50))
            comandoOleDb.Parameters("@Estado").Value = ClienteEstado

            comandoOleDb.Parameters.Add(New OleDbParameter("@Telefone", OleDbType.VarChar, 50))
            comandoOleDb.Parameters("@Telefone").Value = ClienteTelefone

            comandoOleDb.Parameters.Add(New OleDbParameter("@Email", OleDbType.VarChar, 100))
            comandoOleDb.Parameters("@Email").Value = ClienteEmail

            ' The count of inserted rows returned here is not read, so success shows only as mErro
            ' staying unchanged.
            comandoOleDb.ExecuteNonQuery()
            conexaoOleDb.Close()

        Catch ex As Exception
            mErro = ex.ToString
            conexaoOleDb?.Close()
        End Try
        Exit Sub
    End Sub

    Public Sub atualizaCliente(ByVal Codigo As Integer, ByVal Nome As String, ByVal ClienteEndereco As String, ByVal ClienteCidade As String, ByVal ClienteEstado As String, ByVal ClienteTelefone As String, ByVal ClienteEmail As String)
        Dim strConexaoOleDb As String
        Dim strSQL As String
        strConexaoOleDb = ConfigurationSettings.AppSettings("strConexaoBD")
        ' The ? markers are bound by position: the six text values first, then Codigo for the
        ' WHERE clause.
        strSQL = "UPDATE Cliente SET Nome=?, Endereco=?, Cidade=?, Estado=?, Telefone=?, Email=? WHERE Codigo=?"

        Try
            conexaoOleDb = Cria_Conexao_OleDb(strConexaoOleDb)
            daOleDb = cria_DataAdapter_OleDb(conexaoOleDb, strSQL)
            comandoOleDb = cria_Comando_OleDb(conexaoOleDb, strSQL)

            comandoOleDb.Parameters.Add(New OleDbParameter("@Nome", OleDbType.VarChar, 50))
            ' Each text field turns Nothing into an empty string, so a missing argument blanks
            ' that column rather than keeping its old value.
            comandoOleDb.Parameters("@Nome").Value = If(Nome, "")

            comandoOleDb.Parameters.Add(New OleDbParameter("@Endereco", OleDbType.VarChar, 50))
            comandoOleDb.Parameters("@Endereco").Value = If(ClienteEndereco, "")

            comandoOleDb.Parameters.Add(New OleDbParameter("@Cidade", OleDbType.VarChar, 50))
            comandoOleDb.Parameters("@Cidade").Value = If(ClienteCidade, "")

            comandoOleDb.Parameters.Add(New OleDbParameter("@Estado", OleDbType.VarChar, 50))
            comandoOleDb.Parameters("@Estado").Value = If(ClienteEstado, "")

            comandoOleDb.Parameters.Add(New OleDbParameter("@Telefone", OleDbType.VarChar, 50))
            comandoOleDb.Parameters("@Telefone").Value = If(ClienteTelefone, "")

            comandoOleDb.Parameters.Add(New OleDbParameter("@Email", OleDbType.VarChar, 100))
            comandoOleDb.Parameters("@Email").Value = If(ClienteEmail, "")

            ' Added last to match the final ? in the WHERE clause; a Codigo with no row updates
            ' nothing and raises no error.
            comandoOleDb.Parameters.Add(New OleDbParameter("@Codigo", OleDbType.Integer))
            comandoOleDb.Parameters("@Codigo").Value = Codigo

            comandoOleDb.ExecuteNonQuery()
            conexaoOleDb.Close()

        Catch ex As Exception
            mErro = ex.ToString
            conexaoOleDb?.Close()
        End Try
    End Sub

    Public Sub excluirCliente(ByVal Codigo As Integer)
        Dim strConexaoOleDb As String
        Dim strSQL As String
        strConexaoOleDb = ConfigurationSettings.AppSettings("strConexaoBD")
        ' Codigo is an Integer, so only its digits reach the SQL; for 42 the text ends in "WHERE
        ' Codigo=42".
        strSQL = "DELETE FROM Cliente  WHERE Codigo=" & Codigo & ""

        Try
            conexaoOleDb = Cria_Conexao_OleDb(strConexaoOleDb)
            daOleDb = cria_DataAdapter_OleDb(conexaoOleDb, strSQL)
            comandoOleDb = cria_Comando_OleDb(conexaoOleDb, strSQL)
            ' A Codigo that matches no row deletes nothing and leaves mErro untouched.
            comandoOleDb.ExecuteNonQuery()
            conexaoOleDb.Close()

        Catch ex As Exception
            mErro = ex.ToString
            conexaoOleDb?.Close()
        End Try
    End Sub


#End Region

End Class
