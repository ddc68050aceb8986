''' <summary>
''' A Windows Forms browser window that opens a Google image search page on load and offers toolbar
''' buttons to go back, return to that page, reload, show a print preview, or open a local help
''' archive. Each handler acts directly on the single WebBrowser1 control, so page history and state
''' are shared through that control.
''' </summary>
Public Class FrmImportar
    Dim Diretorio As String = My.Application.Info.DirectoryPath
    ''' <summary>
    ''' Field initializers run in declaration order, so Diretorio must stay declared above skp and
    ''' skptx, which build paths under the application folder's iskp subfolder.
    ''' </summary>
    Public skp As String = Diretorio + "\iskp\skp"
    Dim skptx As String = Diretorio + "\iskp\jpg"

    Dim link1 As String
    Dim link1_2 As String
    Dim urll As System.Uri

    Public urlimg As String
    Public urlskp As String

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
    End Sub
    Private Sub Importar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' False keeps navigation inside this control; Home_Click uses the same address, so change
        ' both together.
        WebBrowser1.Navigate("https://www.google.com.br/imghp?hl=pt-PT", False)

    End Sub

    Private Sub Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Back.Click
        WebBrowser1.GoBack()
    End Sub
    Private Sub Proxima_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        WebBrowser1.GoForward()
    End Sub
    Private Sub Home_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Home.Click
        WebBrowser1.Navigate("https://www.google.com.br/imghp?hl=pt-PT", False)
    End Sub

    Private Sub Recarregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Recarregar.Click

        WebBrowser1.Refresh()
        ' Refresh reloads the page, then Update forces the control to repaint immediately.
        WebBrowser1.Update()
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click

        WebBrowser1.ShowPrintPreviewDialog()

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click
        Dim InfoTex As String = My.Application.Info.DirectoryPath + "\InfoTex.mht"
        ' When the archive is absent nothing happens and the current page stays shown.
        If IO.File.Exists(InfoTex) Then
            WebBrowser1.Navigate(InfoTex)
        End If
    End Sub

End Class
