Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Each test runs on a database made afresh from Clientes.sql. The tests share that file, so they
''' stay in this one class, which xunit runs one test at a time.
''' </summary>
Public Class FrmClientesTests

    ''' <summary>
    ''' Read once from the AppSettings key strConexaoBD and shared by every test, the constructor
    ''' and the Clientes instances alike.
    ''' </summary>
    Private Shared ReadOnly strConexao As String = Configuration.ConfigurationSettings.AppSettings("strConexaoBD")

    ''' <summary>
    ''' xunit builds a new instance for each test, so this runs before every one; File.Delete does
    ''' nothing when the file is absent, and the whole script goes to the database as one command.
    ''' </summary>
    Public Sub New()
        File.Delete("Clientes.db")
        Dim bd As New AcessoBD
        Dim conexao = bd.Cria_Conexao_OleDb(strConexao)
        bd.cria_Comando_OleDb(conexao, File.ReadAllText("Clientes.sql")).ExecuteNonQuery()
        conexao.Close()
    End Sub

    ''' <summary>
    ''' Fails the test if the lookup recorded an error; appending "" turns a Nothing mError into "",
    ''' so both Nothing and an empty message pass.
    ''' </summary>
    Private Shared Function Busca(ByVal nome As String) As Clientes
        Busca = New Clientes
        Busca.lista_Cliente(nome)
        Assert.Equal("", Busca.mError & "")
    End Function

    ''' <summary>Inserts Ana (code 1) and Bia (code 2).</summary>
    Private Shared Function IncluiAnaEBia() As Clientes
        ' Returns the same instance so a test can go on calling atualizaCliente or excluirCliente
        ' on it.
        IncluiAnaEBia = New Clientes
        IncluiAnaEBia.incluirNovoCliente("Ana", "Rua A, 1", "Recife", "PE", "3333-0000", "ana@example.com")
        IncluiAnaEBia.incluirNovoCliente("Bia", "Rua B, 2", "Natal", "RN", "4444-0000", "bia@example.com")
    End Function

    ''' <summary>Clicks the button and closes the message box that it shows.</summary>
    Private Shared Sub ClicaEFechaMensagem(ByVal botao As Button)
        ' A Forms timer ticks on this thread, so its Tick can run only while the click's modal
        ' dialog pumps messages; the Using block stops and disposes it once the click returns, so
        ' it cannot fire during a later test.
        Using relogio As New Timer With {.Interval = 200}
            AddHandler relogio.Tick, Sub() Application.OpenForms(Application.OpenForms.Count - 1).Close()
            relogio.Start()
            botao.PerformClick()
        End Using
    End Sub

    Private Shared Function NovoFormulario() As FrmClientes
        NovoFormulario = New FrmClientes
        ' Show raises the form's Load event, which the Load test depends on to fill the state
        ' list.
        NovoFormulario.Show()
    End Function

    <Fact>
    Public Sub Load_FillsTheStatesWithNoneSelected()
        Using form = NovoFormulario()
            ' Seventeen entries with "SP" at index 13 pin both the size and the order of the list
            ' that Load fills.
            Assert.Equal(17, form.cboEstado.Items.Count)
            Assert.Equal("SP", form.cboEstado.Items(13))
            Assert.Equal(-1, form.cboEstado.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub Pesquisar_FillsTheFieldsOfTheCustomerFound()
        IncluiAnaEBia()
        Using form = NovoFormulario()
            form.TxtNome.Text = "Bia"
            form.BtnPesquisa.PerformClick()
            ' Bia is the second row inserted into a fresh database, so her code is 2.
            Assert.Equal("2", form.TxtCodigo.Text)
            Assert.Equal("Rua B, 2", form.TxtEndereco.Text)
            Assert.Equal("4444-0000", form.TxtFone.Text)
            Assert.Equal("Natal", form.TxtCidade.Text)
            Assert.Equal("RN", form.cboEstado.Text)
            Assert.Equal("bia@example.com", form.txtEmail.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RelacaoDeClientes_ShowsEveryCustomer()
        IncluiAnaEBia()
        Using form = NovoFormulario()
            ' PerformClick raises Click only when the button can be selected, and a button on a
            ' tab page that is not shown is not visible, so the tab is chosen first.
            form.TabControl1.SelectedTab = form.TabPage2
            form.BtnClientes.PerformClick()
            Dim lista As DataSet = form.GridClientes.DataSource
            Assert.Equal(2, lista.Tables(0).Rows.Count)
            ' Rows(1) is Bia only while the list comes back in insertion order.
            Assert.Equal("Bia", lista.Tables(0).Rows(1)("Nome"))
        End Using
    End Sub

    <Fact>
    Public Sub IncluirNovoCliente_StoresAllSixFields()
        Dim novo As New Clientes
        novo.incluirNovoCliente("Caio", "Rua C, 3", "Belém", "MA", "5555-0000", "caio@example.com")
        Assert.Equal("", novo.mError & "")
        Dim cliente = Busca("Caio")
        Assert.Equal(1, cliente.Codigo)
        Assert.Equal({"Caio", "Rua C, 3", "Belém", "MA", "5555-0000", "caio@example.com"},
                     {cliente.Nome, cliente.Endereco, cliente.Cidade, cliente.Estado, cliente.Telefone, cliente.Email})
    End Sub

    <Fact>
    Public Sub Salvar_AfterAnInsert_UpdatesThatCustomerInsteadOfInsertingAgain()
        Using form = NovoFormulario()
            form.TxtNome.Text = "Caio"
            form.TxtEndereco.Text = "Rua C, 3"
            form.TxtCidade.Text = "Olinda"
            form.cboEstado.Text = "PE"
            form.TxtFone.Text = "5555-0000"
            ' The e-mail box is left empty; the first save inserts Caio and the second must change
            ' that same row, so exactly one row with city "Recife" should remain.
            ClicaEFechaMensagem(form.BtnSalvar)
            form.TxtCidade.Text = "Recife"
            ClicaEFechaMensagem(form.BtnSalvar)
        End Using
        ' A new Clientes reads the table after the form has been disposed.
        Dim lista As DataSet = New Clientes().lista_Todos_Clientes()
        Assert.Equal(1, lista.Tables(0).Rows.Count)
        Assert.Equal("Recife", lista.Tables(0).Rows(0)("Cidade"))
    End Sub

    <Fact>
    Public Sub AtualizaCliente_ChangesEveryFieldOfThatCustomerOnly()
        Dim cliente = IncluiAnaEBia()
        ' Code 1 is Ana, the first row inserted by IncluiAnaEBia.
        cliente.atualizaCliente(1, "Ana Maria", "Rua D, 4", "Salvador", "BA", "6666-0000", "anamaria@example.com")
        Assert.Equal("", cliente.mError & "")
        Dim mudado = Busca("Ana Maria")
        Assert.Equal(1, mudado.Codigo)
        Assert.Equal({"Rua D, 4", "Salvador", "BA", "6666-0000", "anamaria@example.com"},
                     {mudado.Endereco, mudado.Cidade, mudado.Estado, mudado.Telefone, mudado.Email})
        ' Bia's unchanged e-mail shows the update touched only code 1.
        Assert.Equal("bia@example.com", Busca("Bia").Email)
    End Sub

    <Fact>
    Public Sub ExcluirCliente_DeletesThatCustomerOnly()
        Dim cliente = IncluiAnaEBia()
        cliente.excluirCliente(1)
        Assert.Equal("", cliente.mError & "")
        ' A name with no match leaves Codigo at 0, which is how this test sees that Ana is gone.
        Assert.Equal(0, Busca("Ana").Codigo)
        Assert.Equal(2, Busca("Bia").Codigo)
    End Sub

    ''' <summary>
    ''' Without the table the SQL fails; with a folder in the database's place the connection does not
    ''' open, and no connection is left to close.
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub EveryMethod_RecordsTheErrorWithoutThrowing(ByVal bancoEhPasta As Boolean)
        ' Removes the database that the constructor has just built.
        File.Delete("Clientes.db")
        If bancoEhPasta Then Directory.CreateDirectory("Clientes.db")
        Dim metodos As New List(Of Action(Of Clientes)) From {
            Sub(c) c.lista_Cliente("Ana"),
            Sub(c) Assert.Null(c.lista_Todos_Clientes()),
            Sub(c) c.incluirNovoCliente("Ana", "Rua A, 1", "Recife", "PE", "3333-0000", ""),
            Sub(c) c.atualizaCliente(1, "Ana", "Rua A, 1", "Recife", "PE", "3333-0000", ""),
            Sub(c) c.excluirCliente(1)}
        Try
            For Each metodo In metodos
                ' A fresh instance for each call keeps one method's error from carrying over into
                ' the next check.
                Dim cliente As New Clientes
                metodo(cliente)
                ' Each method must catch its own failure and leave a message containing "Cliente"
                ' instead of throwing.
                Assert.Contains("Cliente", cliente.mError)
            Next
        Finally
            ' File.Delete throws when the path is a folder, so the folder has to be removed here
            ' or the next test's constructor would fail.
            If bancoEhPasta Then Directory.Delete("Clientes.db")
        End Try
    End Sub

End Class
