''' <summary>
''' Drives the real FrmTex over a folder tree made under a temporary HOMEDRIVE. Module1 reads
''' HOMEDRIVE and HOMEPATH once, so Raiz sets them before the first FrmTex is made. The ownCloud
''' folder exists, so Load asks nothing.
''' </summary>
Public Class FrmTexTests
    Implements IDisposable

    ''' <summary>
    ''' Shared fields initialize in declaration order and before any instance constructor, so Arvore
    ''' sets HOMEDRIVE before the field f creates the first FrmTex. The tree is built once and
    ''' shared by every test, so a test that adds files must remove them again.
    ''' </summary>
    Shared ReadOnly Raiz As String = Arvore()
    ''' <summary>
    ''' Expected full paths in the path column are built from this local textures folder.
    ''' </summary>
    Shared ReadOnly PastaLocal As String = Path.Combine(Raiz, "CyneVextexturas")
    ''' <summary>
    ''' Expected local root names, in the ordinal order that Nomes returns. notas.txt is not listed
    ''' because only folders and images are shown.
    ''' </summary>
    Shared ReadOnly RaizLocal As String() = {"Ardosia.PNG", "Carvalho.jpg", "Madeira"}
    ''' <summary>
    ''' The cloud root also holds the non-image file "x", which does not appear in the list.
    ''' </summary>
    Shared ReadOnly RaizNuvem As String() = {"Marmore.JPG", "Pedra"}

    ''' <summary>
    ''' xUnit makes a new test class instance for each fact, so every test starts with its own
    ''' freshly loaded form.
    ''' </summary>
    Private ReadOnly f As New FrmTex

    Public Sub New()
        ' Show raises Load. DoEvents lets pending messages run so the grids are filled before the
        ' test asserts.
        f.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Each run gets a unique folder under the temp path. Setting HOMEPATH to Nothing deletes that
    ''' variable for this process.
    ''' </summary>
    Private Shared Function Arvore() As String
        Dim r As String = Path.Combine(Path.GetTempPath(), "selvetor-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("HOMEDRIVE", r)
        Environment.SetEnvironmentVariable("HOMEPATH", Nothing)
        ' Only this image is 30 by 20; the default 8 by 8 lets the preview test tell the two sizes
        ' apart.
        Imagem(r, "CyneVextexturas/Carvalho.jpg", 30, 20)
        Imagem(r, "CyneVextexturas/Ardosia.PNG")
        Imagem(r, "CyneVextexturas/Madeira/pinho1.png")
        Imagem(r, "CyneVextexturas/Madeira/Pinho/claro.bmp")
        ' The file holds 5000 zero bytes, two folders below Madeira. The Madeira row shows "5KB"
        ' only because its size counts every file in its subtree, not just images.
        File.WriteAllBytes(Path.Combine(r, "CyneVextexturas/Madeira/Pinho/medidas.txt"), New Byte(4999) {})
        File.WriteAllText(Path.Combine(r, "CyneVextexturas/notas.txt"), "x")
        Imagem(r, "ownCloud/CyneVexacessorios/Texturas/Marmore.JPG")
        ' A non-image whose one-letter name is shorter than the cloud search text.
        File.WriteAllText(Path.Combine(r, "ownCloud/CyneVexacessorios/Texturas/x"), "x")
        Imagem(r, "ownCloud/CyneVexacessorios/Texturas/Pedra/granito.png")
        Imagem(r, "ownCloud/CyneVexacessorios/Texturas/Pedra/Escuro/basalto.png")
        Imagem(r, "ownCloud/CyneVexacessorios/Texturas/Pedra/Escuro/Ebano.gif")
        Return r
    End Function

    ''' <summary>
    ''' Parent folders are created first, because Bitmap.Save does not create them.
    ''' </summary>
    Private Shared Sub Imagem(r As String, nome As String, Optional w As Integer = 8, Optional h As Integer = 8)
        Dim p As String = Path.Combine(r, nome)
        Directory.CreateDirectory(Path.GetDirectoryName(p))
        Using b As New Bitmap(w, h)
            b.Save(p)
        End Using
    End Sub

    ''' <summary>
    ''' Calls a non-public FrmTex handler by name through reflection, so tests can raise key events
    ''' directly. A misspelled name makes GetMethod return Nothing, and the test then fails at
    ''' Invoke.
    ''' </summary>
    Private Sub Chama(nome As String, ParamArray args() As Object)
        GetType(FrmTex).GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
    End Sub

    ''' <summary>
    ''' Reads the name column (cell 1) and sorts it ordinally, so expectations do not depend on grid
    ''' order. Ordinal order puts uppercase before lowercase, for example "Pinho" before
    ''' "pinho1.png" and "Ebano.gif" before "basalto.png".
    ''' </summary>
    Private Shared Function Nomes(g As DataGridView) As String()
        Return g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray()
    End Function

    Private Shared Function Linha(g As DataGridView, nome As String) As DataGridViewRow
        ' First throws if no row has that name, which fails the test.
        Return g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = nome)
    End Function

    Private Shared Sub Escolhe(g As DataGridView, nome As String)
        ' Setting CurrentCell moves the current row the same way a user click would.
        g.CurrentCell = Linha(g, nome).Cells(1)
    End Sub

    ''' <summary>
    ''' OnCellDoubleClick is protected, so it is reached by reflection with column 1 and the row
    ''' index. The row is made current first, so handlers that read CurrentRow see the clicked row.
    ''' </summary>
    Private Shared Sub DuploClique(g As DataGridView, nome As String)
        Escolhe(g, nome)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {New DataGridViewCellEventArgs(1, Linha(g, nome).Index)})
    End Sub

    <Fact>
    Sub Load_ListsLocalFoldersWithSubtreeSizeAndImagesOnly()
        Assert.Equal(RaizLocal, Nomes(f.DataGridView2))
        Assert.Equal("5KB", Linha(f.DataGridView2, "Madeira").Cells(2).Value)
        ' Cell 0 holds a thumbnail Image, and cell 3 holds the full path.
        Assert.IsAssignableFrom(Of Image)(Linha(f.DataGridView2, "Ardosia.PNG").Cells(0).Value)
        Assert.Equal(Path.Combine(PastaLocal, "Carvalho.jpg"), Linha(f.DataGridView2, "Carvalho.jpg").Cells(3).Value)
    End Sub

    <Fact>
    Sub Load_ListsCloud_AndAMissingCloudSaysSo()
        Assert.Equal(RaizNuvem, Nomes(f.DataGridView1))
        ' Pointing DirectorioWeb at a folder that was never created and relisting makes the form
        ' report that there is no cloud access.
        f.DirectorioWeb = Path.Combine(Raiz, "semnuvem")
        f.AddListaNuvem()
        Assert.Equal("Sem acesso a nuvem!", f.Label5.Text)
    End Sub

    ''' <summary>A disposed image throws on Width.</summary>
    Private Shared Sub Liberada(img As Image)
        ' Assert.Throws demands exactly ArgumentException, not a subclass.
        Assert.Throws(Of ArgumentException)(Function() img.Width)
    End Sub

    <Fact>
    Sub DoubleClickOnFolder_ListsItAndExtendsBreadcrumb_AndFreesTheOldThumbnails()
        ' A reference is kept so the test can check that relisting disposes the old thumbnail.
        Dim miniatura As Image = Linha(f.DataGridView2, "Carvalho.jpg").Cells(0).Value
        DuploClique(f.DataGridView2, "Madeira")
        ' medidas.txt sits inside Pinho, so Madeira's listing shows one folder and one image.
        Assert.Equal({"Pinho", "pinho1.png"}, Nomes(f.DataGridView2))
        Assert.Equal("... >> Madeira", f.lbCategoria1.Text)
        Assert.True(f.Button8.Enabled)
        Liberada(miniatura)
    End Sub

    <Fact>
    Sub LocalBack_GoesUpOneFolderAtATime_ThenRelistsRootAndDisablesItself()
        Escolhe(f.DataGridView2, "Madeira")
        ' Button6 on a folder row opens it, and Enter on a row does the same, so the test reaches
        ' Pinho without a double-click.
        f.Button6.PerformClick()
        Escolhe(f.DataGridView2, "Pinho")
        Chama("DataGridView2_KeyDown", f.DataGridView2, New KeyEventArgs(Keys.Enter))
        Assert.Equal({"claro.bmp"}, Nomes(f.DataGridView2))

        ' Going back one level restores Madeira's listing, shows its full path, and drops the last
        ' breadcrumb segment.
        f.Button8.PerformClick()
        Assert.Equal({"Pinho", "pinho1.png"}, Nomes(f.DataGridView2))
        Assert.Equal(Path.Combine(PastaLocal, "Madeira"), f.Label1.Text)
        Assert.Equal("... >> Madeira", f.lbCategoria1.Text)

        ' Reaching the root leaves the button enabled. Only a press while already at the root
        ' disables it.
        f.Button8.PerformClick()
        Assert.Equal(RaizLocal, Nomes(f.DataGridView2))
        Assert.Equal(f.Directorio, f.Label1.Text)
        Assert.Equal("...", f.lbCategoria1.Text)
        Assert.True(f.Button8.Enabled)

        f.Button8.PerformClick()
        Assert.Equal(RaizLocal, Nomes(f.DataGridView2))
        Assert.False(f.Button8.Enabled)
    End Sub

    <Fact>
    Sub CloudBack_GoesUpOneFolderAtATime_ThenRelistsRootAndDisablesItself()
        ' Selecting the cloud tab makes Button6 act on DataGridView1.
        f.TabControl1.SelectedIndex = 1
        DuploClique(f.DataGridView1, "Pedra")
        Escolhe(f.DataGridView1, "Escuro")
        f.Button6.PerformClick()
        Assert.Equal({"Ebano.gif", "basalto.png"}, Nomes(f.DataGridView1))
        Assert.Equal("... >> Pedra >> Escuro", f.lbCategoria2.Text)

        ' Back at the local root relists it, which must leave the cloud back button alone.
        f.TabControl1.SelectedIndex = 0
        f.Button8.PerformClick()
        f.TabControl1.SelectedIndex = 1
        Assert.True(f.Button1.Enabled)

        f.Button1.PerformClick()
        Assert.Equal({"Escuro", "granito.png"}, Nomes(f.DataGridView1))
        Assert.Equal("... >> Pedra", f.lbCategoria2.Text)

        f.Button1.PerformClick()
        Assert.Equal(RaizNuvem, Nomes(f.DataGridView1))
        ' At the cloud root, Label3 shows DirectorioWeb, just as Label1 shows Directorio locally.
        Assert.Equal(f.DirectorioWeb, f.Label3.Text)
        Assert.Equal("...", f.lbCategoria2.Text)
        Assert.True(f.Button1.Enabled)

        f.Button1.PerformClick()
        Assert.Equal(RaizNuvem, Nomes(f.DataGridView1))
        Assert.False(f.Button1.Enabled)
    End Sub

    <Fact>
    Sub SelectingRow_PreviewsTheImageOrTheFolderPicture_AndFreesThePreviousOne()
        Escolhe(f.DataGridView2, "Carvalho.jpg")
        Dim previa As Image = f.PictureBox1.Image
        Assert.Equal(New Size(30, 20), previa.Size)
        Escolhe(f.DataGridView2, "Madeira")
        ' Selecting a folder replaces the preview with a picture that is not 30 by 20.
        Assert.NotEqual(New Size(30, 20), f.PictureBox1.Image.Size)
        Liberada(previa)

        ' No current row, as while rows are cleared, keeps the preview.
        previa = f.PictureBox1.Image
        f.DataGridView2.CurrentCell = Nothing
        Assert.Same(previa, f.PictureBox1.Image)
    End Sub

    <Fact>
    Sub AbrirOnImage_ClosesWithItsPath_OnNoRowDoesNothing_AndSairWithNothing()
        ' "nada" matches nothing, so the grid is left empty and Button6 has no row to open. dr
        ' stays 0 and the form stays visible.
        f.TextBox1.Text = "nada"
        f.Button2.PerformClick()
        f.Button6.PerformClick()
        Assert.Equal(0, f.dr)
        Assert.True(f.Visible)

        ' Going back after a search relists the root, giving Escolhe a row to find.
        f.Button8.PerformClick()
        Escolhe(f.DataGridView2, "Carvalho.jpg")
        f.Button6.PerformClick()
        ' Opening an image sets dr to 1 and dirtx to its path, and hides the form.
        Assert.Equal(1, f.dr)
        Assert.Equal(Path.Combine(PastaLocal, "Carvalho.jpg"), f.dirtx)
        Assert.False(f.Visible)

        ' A second form is used because Button7 disposes the form it belongs to. Disposing an
        ' already disposed form again in Using has no effect.
        Using s As New FrmTex
            s.Show()
            s.Button7.PerformClick()
            Assert.Equal(0, s.dr)
            Assert.True(s.IsDisposed)
        End Using
    End Sub

    <Fact>
    Sub Search_LocalContains_CloudStartsWith_ThroughSubfolders_AndBackLeavesIt()
        ' The local search is a case-insensitive substring match that reaches subfolders. "AR"
        ' hits Ardosia, Carvalho and claro (cl-ar-o) but not Madeira.
        f.TextBox1.Text = "AR"
        f.Button2.PerformClick()
        Assert.Equal({"Ardosia.PNG", "Carvalho.jpg", "claro.bmp"}, Nomes(f.DataGridView2))
        f.Button8.PerformClick()
        Assert.Equal(RaizLocal, Nomes(f.DataGridView2))

        ' The cloud root holds the file "x", a name shorter than the text. A message box shown
        ' instead is counted and closed, so the test fails rather than hangs.
        Dim mensagens As Integer = 0
        ' A Windows Forms timer ticks on the UI thread, including while a modal dialog is pumping
        ' messages.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each m In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot f).ToList()
                                   mensagens += 1
                                   m.Close()
                               Next
                           End Sub
        t.Start()
        Try
            f.TabControl1.SelectedIndex = 1
            f.TextBox1.Text = "BA"
            ' Enter in the text box runs the search. In the cloud the match is at the start of the
            ' name: "BA" matches basalto.png but not Ebano.gif, which has "ba" inside it.
            Chama("TextBox1_KeyUp", f.TextBox1, New KeyEventArgs(Keys.Enter))
        Finally
            ' Disposing the timer in Finally stops it from ticking into later tests.
            t.Dispose()
        End Try
        Assert.Equal({"basalto.png"}, Nomes(f.DataGridView1))
        Assert.Equal(0, mensagens)
    End Sub

    <Fact>
    Sub TypedLetter_JumpsToFirstMatchingRow_AndTabGoesToAbrir()
        ' A typed letter jumps to the first row whose name starts with it, ignoring case. "z"
        ' matches nothing and leaves the current row where it was.
        Chama("DataGridView2_KeyPress", f.DataGridView2, New KeyPressEventArgs("c"c))
        Assert.Equal("Carvalho.jpg", f.DataGridView2.CurrentRow.Cells(1).Value)
        Chama("DataGridView2_KeyPress", f.DataGridView2, New KeyPressEventArgs("z"c))
        Assert.Equal("Carvalho.jpg", f.DataGridView2.CurrentRow.Cells(1).Value)
        Chama("DataGridView2_KeyPress", f.DataGridView2, New KeyPressEventArgs("m"c))
        ' Madeira is at index 0, so the grid's own order is not the sorted order that Nomes
        ' returns.
        Assert.Equal(0, f.DataGridView2.CurrentRow.Index)
        Assert.Equal("Madeira", f.DataGridView2.CurrentRow.Cells(1).Value)
        ' Tab moves focus to Button6, the open button.
        Chama("DataGridView2_KeyDown", f.DataGridView2, New KeyEventArgs(Keys.Tab))
        Assert.Same(f.Button6, f.ActiveControl)
    End Sub

    <Fact>
    Sub TabSwitch_ShowsThatTabsBreadcrumb_AndImportOnLocalOnly()
        f.TabControl1.SelectedIndex = 1
        Assert.True(f.lbCategoria2.Visible)
        Assert.False(f.lbCategoria1.Visible)
        Assert.False(f.btnImport.Visible)
        f.TabControl1.SelectedIndex = 0
        Assert.True(f.lbCategoria1.Visible)
        Assert.False(f.lbCategoria2.Visible)
        Assert.True(f.btnImport.Visible)
    End Sub

    <Fact>
    Sub Load_RemovesOwnCloudSampleItems()
        ' These ownCloud sample items are added after the shared form has loaded. A new FrmTex
        ' runs Load again, which is expected to delete them and the shortcut under the home root.
        Dim nuvem As String = Path.Combine(Raiz, "ownCloud")
        Imagem(nuvem, "photos/foto.png")
        Directory.CreateDirectory(Path.Combine(nuvem, "music"))
        Directory.CreateDirectory(Path.Combine(nuvem, "documents"))
        File.WriteAllText(Path.Combine(nuvem, "documents/leia.txt"), "x")
        File.WriteAllText(Path.Combine(nuvem, "ownCloudUserManual.pdf"), "x")
        Directory.CreateDirectory(Path.Combine(Raiz, "Links"))
        File.WriteAllText(Path.Combine(Raiz, "Links/ownCloud.lnk"), "x")

        Using g As New FrmTex
            g.Show()
            Application.DoEvents()
            Assert.False(Directory.Exists(Path.Combine(nuvem, "photos")))
            Assert.False(Directory.Exists(Path.Combine(nuvem, "music")))
            Assert.False(Directory.Exists(Path.Combine(nuvem, "documents")))
            Assert.False(File.Exists(Path.Combine(nuvem, "ownCloudUserManual.pdf")))
            Assert.False(File.Exists(Path.Combine(Raiz, "Links/ownCloud.lnk")))
            ' The cleanup leaves the local listing untouched.
            Assert.Equal(RaizLocal, Nomes(g.DataGridView2))
        End Using
    End Sub

    <Fact>
    Sub ClosingImportar_RelistsTheLocalFolderWithTheSavedImage()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each imp In Application.OpenForms.OfType(Of FrmImportar).ToList()
                                   ' The timer is stopped first so no later tick acts again.
                                   ' Nova.png is then written as if the import had saved it, and
                                   ' the import form is closed.
                                   t.Stop()
                                   Imagem(Raiz, "CyneVextexturas/Nova.png")
                                   imp.Close()
                               Next
                           End Sub
        t.Start()
        Try
            ' The click returns only after FrmImportar closes, so the next line sees the relisted
            ' grid.
            f.btnImport.PerformClick()
            Assert.Contains("Nova.png", Nomes(f.DataGridView2))
        Finally
            t.Dispose()
            ' Removing Nova.png keeps RaizLocal exact for the other tests that share the tree.
            File.Delete(Path.Combine(PastaLocal, "Nova.png"))
        End Try
    End Sub

End Class
