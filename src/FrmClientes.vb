' Runs a customer-register window: search by name, list everyone in a grid, clear for a new entry,
' save and delete. Each button handler creates a fresh Clientes object, calls one of its methods,
' then treats an empty mError as success and shows any other value in a message box. The field
' mCliCod links the handlers. Search and a successful insert set it, clearing resets it to 0, and
' Save reads it to choose between updating and inserting. Enter in the name, address and phone
' boxes moves focus to the next box.
Option Explicit On 

Imports System.Data.SqlTypes
Imports System.data.sqlClient
Imports System.globalization

Public Class FrmClientes

    ''' <summary>
    ''' Code of the customer shown on screen; 0 means none is loaded, so Save inserts instead of
    ''' updating.
    ''' </summary>
    Private mCliCod As Integer

    ''' <summary>
    ''' Needs a non-empty name. Clears every other field before the lookup so values from an earlier
    ''' customer never remain when the new one is shown.
    ''' </summary>
    Private Sub BtnPesquisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPesquisa.Click

        Dim cliente As New Clientes
        If TxtNome.Text <> "" Then
            With Me
                .TxtCodigo.Text = ""
                .TxtEndereco.Text = ""
                .TxtCidade.Text = ""
                .cboEstado.Text = ""
                .TxtFone.Text = ""
                .txtEmail.Text = ""
            End With
            cliente.lista_Cliente(TxtNome.Text)
        Else
            MsgBox("Por favor informe um nome para um Cliente!", MsgBoxStyle.Information, "Cadastro de Clientes")
            Exit Sub
        End If

        '-- verifica se respondeu ok
        If cliente.mError = "" Then
            With Me
                ' Copied even when the lookup finds nothing (Codigo 0), which leaves the form in
                ' insert mode for the next Save.
                mCliCod = cliente.Codigo
                .TxtCodigo.Text = CStr(cliente.Codigo)
                .TxtNome.Text = cliente.Nome
                .TxtEndereco.Text = cliente.Endereco
                .TxtCidade.Text = cliente.Cidade
                .cboEstado.Text = cliente.Estado
                .TxtFone.Text = cliente.Telefone
                .txtEmail.Text = cliente.Email
            End With
        Else
            MsgBox(cliente.mError, MsgBoxStyle.Information, "Cadastro de Clientes")
            Exit Sub
        End If

        '-- exibe mensagem informando que
        '--cliente nao foi localizado....
        If cliente.Codigo = 0 Then
            ' Reached only after a lookup without error; the fields were still filled, so
            ' TxtCodigo now shows "0".
            MsgBox("Cliente não cadastrado com Esse Nome!", MsgBoxStyle.Information, "Cadastro de Clientes")
        End If

    End Sub

    ''' <summary>
    ''' Binds the whole DataSet from lista_Todos_Clientes to the grid. On any exception it shows the
    ''' Clientes error text, not the exception message.
    ''' </summary>
    Private Sub BtnClientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClientes.Click
        Dim lista As DataSet
        Dim access As Clientes

        access = New Clientes
        Try
            lista = access.lista_Todos_Clientes
            GridClientes.DataSource = lista
        Catch ex As Exception
            MsgBox(access.mError, MsgBoxStyle.Information, "Cadastro de Clientes")
        End Try
    End Sub

    ''' <summary>
    ''' End stops the whole process at once, not just this window.
    ''' </summary>
    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        End
    End Sub

    Private Sub BtnNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNovo.Click
        LimpaCampos()
    End Sub

    ''' <summary>
    ''' Resets mCliCod to 0 along with the boxes, so the next Save inserts a new record. Focus
    ''' returns to the name box.
    ''' </summary>
    Private Sub LimpaCampos()
        With Me
            mCliCod = 0
            .TxtCodigo.Text = ""
            .TxtNome.Text = ""
            .TxtEndereco.Text = ""
            .TxtCidade.Text = ""
            .cboEstado.Text = ""
            .TxtFone.Text = ""
            .txtEmail.Text = ""
            .TxtNome.Focus()
        End With
    End Sub

    ''' <summary>
    ''' Checks the required fields in a fixed order: name, address, city, state, phone. Only the
    ''' first empty one is reported and focused. Email is optional.
    ''' </summary>
    Private Sub BtnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSalvar.Click

        '*Testa os dados antes de fazer uma atualizacao
        If TxtNome.Text = "" Then
            MsgBox("Por Favor informe um nome para este Cliente!", MsgBoxStyle.Information, "Cadastro de Clientes")
            TxtNome.Focus()
        ElseIf TxtEndereco.Text = "" Then
            MsgBox("Por Favor informe o endereco do Cliente!", MsgBoxStyle.Information, "Cadastro de Clientes")
            TxtEndereco.Focus()
        ElseIf TxtCidade.Text = "" Then
            MsgBox("Por favor informe a cidade do Cliente!", MsgBoxStyle.Information, "Cadastro de Clientes")
            TxtCidade.Focus()
        ElseIf cboEstado.Text = "" Then
            MsgBox("Por Favor informe o Estado do Cliente!", MsgBoxStyle.Information, "Cadastro de Clientes")
            cboEstado.Focus()
        ElseIf TxtFone.Text = "" Then
            MsgBox("Por Favor informe o telefone do cliente!", MsgBoxStyle.Information, "Cadastro de Clientes")
            TxtFone.Focus()

        Else
            ' mCliCod, not the text in TxtCodigo, decides between updating and inserting.
            If mCliCod <> 0 Then

                Dim aupdate As New Clientes
                ' The record key passed here is parsed from TxtCodigo with CInt, so that box must
                ' hold a number.
                aupdate.atualizaCliente(CInt(TxtCodigo.Text), TxtNome.Text, TxtEndereco.Text, TxtCidade.Text, cboEstado.Text, TxtFone.Text, txtEmail.Text)
                If aupdate.mError = "" Then
                    MsgBox("Dados atualizados com sucesso !", MsgBoxStyle.Information, "Cadastro de Clientes!")
                Else
                    MsgBox("Error ao Atualizar dados do Cliente !", MsgBoxStyle.Information, "Cadastro de Clientes!")
                End If
            Else

                Dim anew As New Clientes

                anew.incluirNovoCliente(TxtNome.Text, TxtEndereco.Text, TxtCidade.Text, cboEstado.Text, TxtFone.Text, txtEmail.Text)
                If anew.mError = "" Then
                    ' Loads the new customer's code, so a later Save updates this customer
                    ' instead of inserting it again.
                    anew.lista_Cliente(TxtNome.Text)
                    mCliCod = anew.Codigo
                    TxtCodigo.Text = CStr(anew.Codigo)
                    MsgBox("Cliente incluído com sucesso !", MsgBoxStyle.Information, "Cadastro de Clientes!")
                Else
                    MsgBox("Error ao incluir Cliente no Banco de Dados!" & vbCrLf & anew.mError, MsgBoxStyle.Information, "Cadastro de Clientes!")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs a code in TxtCodigo, normally filled by a search or by a successful insert, and a Yes
    ''' answer before calling excluirCliente.
    ''' </summary>
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        '--Mostra msgbox para confirmar a exclusao do cliente
        Dim adelete As New Clientes

        If TxtCodigo.Text <> "" Then
            If MsgBox("Confirma a EXCLUSÃO deste cliente?", MsgBoxStyle.YesNo, "Cadastro de Clientes!") = MsgBoxResult.Yes Then
                adelete.excluirCliente(CInt(TxtCodigo.Text))
                If adelete.mError <> "" Then
                    MsgBox("Erro ao excluir o Cliente!" & vbCrLf & adelete.mError, MsgBoxStyle.Information, "Cadastro de Clientes!")
                Else
                    MsgBox("Cliente excluido com sucesso !", MsgBoxStyle.Information, "Cadastro de Clientes!")
                    ' Clearing also resets mCliCod, so a later Save cannot update the deleted
                    ' code.
                    LimpaCampos()
                End If
            End If
        Else
            MsgBox("Selecione o cliente a ser excluido usando a opção <Pesquisar> ", MsgBoxStyle.Information, "Cadastro de Clientes")
        End If

    End Sub

    ''' <summary>
    ''' Together the three KeyPress handlers give an Enter order of name, then address, then phone,
    ''' then city.
    ''' </summary>
    Private Sub txtNome_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNome.KeyPress
        ' Enter moves to the next field. Handled stops the key from reaching
        ' the box.
        If e.KeyChar = ControlChars.Cr Then
            '-- handle the keystroke
            e.Handled = True
            'Aceita o TAB
            TxtEndereco.Focus()
        End If
    End Sub

    Private Sub FrmClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The upper bound 16 gives room for exactly the 17 abbreviations listed.
        Dim estados() As Object = New Object(16) {"AC", "AM", "BA", "CE", "DF", "ES", "GO", "MA", "MG", "MT", "MS", "PB", "PE", "SP", "RJ", "RN", "RS"}
        cboEstado.DataSource = estados
        ' Setting -1 after binding leaves the box empty, so Save asks for a state until one is
        ' chosen.
        cboEstado.SelectedIndex = -1
    End Sub

    Private Sub TxtEndereco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEndereco.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            '-- handle the keystroke
            e.Handled = True
            'Aceita o TAB
            TxtFone.Focus()
        End If
    End Sub

    Private Sub TxtFone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtFone.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            '-- handle the keystroke
            e.Handled = True
            'Aceita o TAB
            TxtCidade.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread. Application.Run returns
    ''' once this form closes.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New FrmClientes)
    End Sub
End Class
