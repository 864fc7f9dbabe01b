Imports Xunit

Public Class FrmClientesTests

    Private Shared Function NovoFormulario() As FrmClientes
        NovoFormulario = New FrmClientes
        NovoFormulario.Show()
    End Function

    <Fact>
    Public Sub Load_FillsTheStatesWithNoneSelected()
        Using form = NovoFormulario()
            Assert.Equal(17, form.cboEstado.Items.Count)
            Assert.Equal("SP", form.cboEstado.Items(13))
            Assert.Equal(-1, form.cboEstado.SelectedIndex)
        End Using
    End Sub

End Class
