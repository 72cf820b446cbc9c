Imports System
Imports System.IO
Imports System.Collections.Generic
Imports System.Data
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.SqlClient

''' <summary>
''' Lists stored documents in a grid. Selecting a row copies its name and id into the form, which
''' btnExibir_Click then uses to fetch the content.
''' </summary>
Public Class frmCarregar
    ''' <summary>
    ''' Shared by both queries: each one replaces it with a new connection and closes it in Finally.
    ''' </summary>
    Dim _conexao As SqlConnection
    Dim _documento As Geral.Documento

    Private Sub frmCarregar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            Dim strSQL As String = "Select id, nome from Documentos"

            _conexao = New SqlConnection
            _conexao.ConnectionString = ConfigurationManager.ConnectionStrings("Gedoc").ConnectionString

            Dim comando As New SqlCommand(strSQL, _conexao)
            Dim da As New SqlDataAdapter(comando)
            Dim dt As New DataTable
            ' Fill opens the closed connection itself and closes it again, so no explicit Open is
            ' needed.
            da.Fill(dt)
            ' Column 0 holds id and column 1 holds nome, the order dgvDocumentos_CellEnter relies
            ' on.
            dgvDocumentos.DataSource = dt

        Catch ex As Exception
            Throw ex
        Finally
            _conexao.Close()
        End Try

    End Sub

    Private Sub btnExibir_Click(sender As Object, e As EventArgs) Handles btnExibir.Click
        Try

            _documento = New Geral.Documento

            _documento.Conteudo = RecuperarDocumento()
            ' Nothing means no row matched, and RecuperarDocumento has already told the user.
            If _documento.Conteudo Is Nothing Then Exit Sub

            Dim infoArquivo As New FileInfo(txtDocumento.Text)

            ' The type is taken from the selected name, not the bytes. For example, "scan.PNG"
            ' becomes ".png" and is shown as an image.
            Dim ext As String = infoArquivo.Extension.ToLower()

            Dim ms As New MemoryStream(_documento.Conteudo)

            Dim extensoesImagem As List(Of String) = New List(Of String)({".jpg", ".bmp", ".png", ".gif"})


            If extensoesImagem.Contains(ext) Then
                ' The previous image is disposed only after the new one is assigned, so the
                ' PictureBox never holds a disposed image.
                Dim imagemAnterior As System.Drawing.Image = picDocumento.Image
                picDocumento.Image = System.Drawing.Image.FromStream(ms)
                If imagemAnterior IsNot Nothing Then imagemAnterior.Dispose()
                picDocumento.SizeMode = PictureBoxSizeMode.StretchImage
            Else

                ' Other types are written to the working directory under the bare file name,
                ' replacing any file of that name through FileMode.Create. The file is then opened
                ' with Process.Start.
                Dim caminho As String = Path.Combine(Directory.GetCurrentDirectory(), Path.GetFileName(txtDocumento.Text))

                Using fs As New FileStream(caminho, FileMode.Create, FileAccess.Write)

                    fs.Write(_documento.Conteudo, 0, _documento.Conteudo.Length)
                    fs.Flush()
                    fs.Close()

                End Using

                Process.Start(caminho)

            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function RecuperarDocumento() As Byte()
        Try
            Dim strSQL As String = "Select conteudo from Documentos where id = @id"

            _conexao = New SqlConnection
            _conexao.ConnectionString = ConfigurationManager.ConnectionStrings("Gedoc").ConnectionString

            Dim comando As New SqlCommand(strSQL, _conexao)
            ' The id comes from the label filled by the grid selection. Convert.ToInt32 throws if
            ' that text is not numeric.
            comando.Parameters.AddWithValue("@id", Convert.ToInt32(lblID.Text))
            Dim da As New SqlDataAdapter(comando)
            Dim dt As New DataTable
            da.Fill(dt)

            If dt.Rows.Count > 0 Then
                ' Only the first matching row's content is returned.
                Return CType(dt.Rows(0)("Conteudo"), Byte())
            Else
                MessageBox.Show("Arquivo não localizado!")
                Return Nothing
            End If


        Catch ex As Exception
            Throw ex
        Finally
            _conexao.Close()
        End Try
    End Function

    Private Sub dgvDocumentos_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDocumentos.CellEnter
        ' Runs whenever a cell gains focus, so moving within a row rewrites the same name and id.
        txtDocumento.Text = dgvDocumentos.Rows(e.RowIndex).Cells(1).Value.ToString
        lblID.Text = dgvDocumentos.Rows(e.RowIndex).Cells(0).Value.ToString
    End Sub


    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
