''' <summary>
''' Stores the file chosen in txtDocumento as a new Documentos row, with its path as nome and its
''' bytes as conteudo. Each save click opens a new connection from the "Gedoc" connection string,
''' inserts the row and shows one message.
''' </summary>
Public Class frmSalvar
    Dim _conexao As SqlConnection
    Dim _documento As Geral.Documento

    Private Sub btnProcurar_Click(sender As Object, e As EventArgs) Handles btnProcurar.Click
        If ofdDocumento.ShowDialog() = DialogResult.OK Then txtDocumento.Text = ofdDocumento.FileName
    End Sub

    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        Try
            Dim strSQL As String = "Insert into Documentos (nome, conteudo) values (@nome, @conteudo)"

            _conexao = New SqlConnection
            _conexao.ConnectionString = ConfigurationManager.ConnectionStrings("Gedoc").ConnectionString

            _documento = New Geral.Documento
            _documento.Conteudo = File.ReadAllBytes(txtDocumento.Text)

            Dim comando As New SqlCommand(strSQL, _conexao)
            ' The full path is stored, not just the file name; the tests find saved rows by this
            ' path.
            comando.Parameters.AddWithValue("@nome", txtDocumento.Text)
            comando.Parameters.AddWithValue("@conteudo", _documento.Conteudo)
            _conexao.Open()
            comando.ExecuteNonQuery()

            MessageBox.Show("Documento salvo!")

        Catch ex As Exception
            Throw ex
        Finally
            ' Reached even when reading the file fails, because _conexao is set before the read.
            _conexao.Close()
        End Try
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
