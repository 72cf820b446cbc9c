Imports System.Windows.Forms

''' <summary>
''' Acts as the MDI container. Each menu item creates a new child form and sets its MdiParent before
''' Show, so the child opens inside this window.
''' </summary>
Public Class FrmMenu
    Private Sub SalvarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvarToolStripMenuItem.Click

        ' A fresh instance is created on every click, so repeated clicks open several separate
        ' windows.
        Dim novoFrm As New frmSalvar
        novoFrm.MdiParent = Me
        novoFrm.Show()

    End Sub

    Private Sub ExibirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExibirToolStripMenuItem.Click

        Dim novoFrm As New frmCarregar
        novoFrm.MdiParent = Me
        novoFrm.Show()

    End Sub

    Private Sub SobreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SobreToolStripMenuItem.Click

        Dim novoFrm As New frmSobre
        novoFrm.MdiParent = Me
        novoFrm.Show()

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        ' Closing the container also closes any MDI child forms still open inside it.
        Me.Close()
    End Sub
End Class
