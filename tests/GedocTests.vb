''' <summary>
''' Drives the Gedoc forms through their own controls: a test opens FrmMenu, clicks menu items and
''' buttons with PerformClick and works with the MDI child that each click makes active. Salvar
''' writes a temporary file and stores it through frmSalvar. Exibir then finds that row in
''' frmCarregar by its full path, so a document must be saved before it can be shown.
''' FecharMensagens closes the message box that an action raises, so that the click returns and the
''' number of closed boxes can be asserted.
''' </summary>
Public Class GedocTests
    Private Shared Function AbrirMenu() As Gedoc.FrmMenu
        Dim menu As New Gedoc.FrmMenu
        menu.Show()
        Return menu
    End Function

    ' Runs the action, closing each modal window (a MessageBox) it opens; returns how many were closed
    Private Shared Function FecharMensagens(acao As Action) As Integer
        ' A WinForms Timer ticks through the message loop, which a modal MessageBox keeps running,
        ' so this handler can close the box while acao is still blocked.
        Dim fechadas = 0, relogio As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler relogio.Tick, Sub()
                                     For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                         f.Close()
                                         fechadas += 1
                                     Next
                                 End Sub
        acao()
        ' Disposed as soon as acao returns, so no later modal window is closed or counted.
        relogio.Dispose()
        Return fechadas
    End Function

    ' Saves a new file through Documento > Salvar and returns its path
    Private Shared Function Salvar(menu As Gedoc.FrmMenu, extensao As String, conteudo As Byte()) As String
        ' The GUID keeps every saved path unique, so Single in Exibir matches exactly one row even
        ' if the table holds rows from earlier runs.
        Dim origem = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & extensao)
        File.WriteAllBytes(origem, conteudo)
        menu.SalvarToolStripMenuItem.PerformClick()
        Dim frm As Gedoc.frmSalvar = menu.ActiveMdiChild
        frm.txtDocumento.Text = origem
        ' Exactly one box is expected, the save confirmation; if btnSalvar throws instead, the
        ' exception fails the test.
        Assert.Equal(1, FecharMensagens(Sub() frm.btnSalvar.PerformClick()))
        frm.btnSair.PerformClick()
        Return origem
    End Function

    ' Opens Documento > Exibir, enters every row, then the row of the document named nome
    Private Shared Function Exibir(menu As Gedoc.FrmMenu, nome As String) As Gedoc.frmCarregar
        menu.ExibirToolStripMenuItem.PerformClick()
        Dim frm As Gedoc.frmCarregar = menu.ActiveMdiChild
        Dim linhas = frm.dgvDocumentos.Rows.Cast(Of DataGridViewRow).ToList()
        ' Entering the rows one by one makes the test fail if selecting any existing row throws.
        linhas.ForEach(Sub(l) frm.dgvDocumentos.CurrentCell = l.Cells(0)) ' every row can be entered
        ' Cells(1) is compared with the full path, because frmSalvar stores txtDocumento.Text as
        ' nome.
        frm.dgvDocumentos.CurrentCell = linhas.Single(Function(l) l.Cells(1).Value = nome).Cells(0)
        Return frm
    End Function

    <Fact>
    Public Sub MenuAbreSobreESairFechaOPrograma()
        Dim menu = AbrirMenu()
        Assert.True(menu.IsMdiContainer)
        Assert.Equal({"&Salvar", "&Exibir", "", "&Sair"}, menu.DocumentoToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        Assert.NotNull(menu.SobreToolStripMenuItem.Image)
        menu.SobreToolStripMenuItem.PerformClick()
        Assert.IsType(Of Gedoc.frmSobre)(menu.MdiChildren.Single())
        menu.SairToolStripMenuItem.PerformClick()
        ' Sair closes the MDI parent itself, and closing a form shown without ShowDialog disposes
        ' it.
        Assert.True(menu.IsDisposed)
    End Sub

    <Fact>
    Public Sub DocumentoSalvoEListadoEGravadoNaPastaDeTrabalho()
        Dim menu = AbrirMenu()
        Dim origem = Salvar(menu, ".txt", {1, 0, 255, 7})
        ' btnExibir is expected to write the stored bytes into the working directory under the
        ' bare file name.
        Dim destino = Path.Combine(Directory.GetCurrentDirectory(), Path.GetFileName(origem))
        File.WriteAllBytes(destino, New Byte(9) {}) ' an older, longer file of the same name
        Dim frm = Exibir(menu, origem)
        Assert.Equal({"id", "nome"}, frm.dgvDocumentos.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
        Assert.Equal(origem, frm.txtDocumento.Text)
        Assert.Equal(frm.dgvDocumentos.CurrentRow.Cells(0).Value.ToString(), frm.lblID.Text)
        Try
            frm.btnExibir.PerformClick()
        Catch ex As System.ComponentModel.Win32Exception ' Mono's Process.Start, after the file is written
        End Try
        ' Getting back exactly four bytes over the ten-byte file shows that the file was replaced
        ' whole, not written into.
        Assert.Equal({1, 0, 255, 7}, File.ReadAllBytes(destino))
        frm.btnSair.PerformClick()
        Assert.True(frm.IsDisposed)
        menu.Close()
    End Sub

    <Fact>
    Public Sub ExibirMostraImagemEsticada()
        Dim menu = AbrirMenu(), imagem As New IO.MemoryStream
        ' A 3 by 2 PNG is built in memory, so the later size check shows that the stored image
        ' itself was loaded.
        Using b As New Drawing.Bitmap(3, 2)
            b.Save(imagem, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim frm = Exibir(menu, Salvar(menu, ".png", imagem.ToArray()))
        frm.btnExibir.PerformClick()
        Assert.Equal(New Drawing.Size(3, 2), frm.picDocumento.Image.Size)
        Assert.Equal(PictureBoxSizeMode.StretchImage, frm.picDocumento.SizeMode)
        menu.Close()
    End Sub

    <Fact>
    Public Sub RecuperarDocumentoSemLinhaEntradaAvisaEDevolveNothing()
        ' Starting from an empty array means the Null check proves that RecuperarDocumento
        ' returned Nothing, rather than the variable simply keeping its old value.
        Dim frm As New Gedoc.frmCarregar, conteudo As Byte() = {} ' no row entered yet, as with an empty list
        Assert.Equal(1, FecharMensagens(Sub() conteudo = frm.RecuperarDocumento()))
        Assert.Null(conteudo)
    End Sub
End Class
