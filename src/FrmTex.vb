' Lets the user browse two image folder trees and pick an image file: a local tree rooted at
' Directorio and a cloud tree rooted at DirectorioWeb. The chosen path goes out through dirtx and
' dr, and then the form closes. Tab 0 works with DataGridView2, Label1, lbCategoria1 and back
' button Button8; tab 1 with DataGridView1, Label3, lbCategoria2 and back button Button1. Every
' listing fills rows as icon or thumbnail, name, size in KB and full path, and later handlers read
' the path back from column 3. Listings pump Application.DoEvents, so the _Click and _Click2 flags
' let a newly started action make an earlier one stop.
Imports System.IO


Public Class FrmTex
    ''' <summary>
    ''' Root of the local tree. Button8_Click compares Label1 with this exact string to choose
    ''' between climbing one level and reloading the root, so paths put in Label1 must have the same
    ''' full-path form.
    ''' </summary>
    Public Directorio As String = IO.Path.GetFullPath(Disco)
    ''' <summary>
    ''' Only displayed, in Label2, by AddListaLocal.
    ''' </summary>
    Public Imgs As String = DirTex
    ''' <summary>
    ''' DirectorioWeb is Nuvem as a full path, and ImgsWeb is Nuvem. Back on the cloud tab stops
    ''' when Label3 equals DirectorioWeb.
    ''' </summary>
    Public DirectorioWeb As String = IO.Path.GetFullPath(Nuvem)
    Public ImgsWeb As String = Nuvem

    'vars para carregar img no datagridview
    Public tx As String
    Dim num As Integer = 0
    Dim num2 As Integer = 0
    ''' <summary>
    ''' Full path of the file picked with Enter or Button6. It is set just before Close, and being
    ''' public it can be read from the form object afterwards.
    ''' </summary>
    Public dirtx As String
    ''' <summary>
    ''' Becomes 1 together with dirtx only when a file, not a folder, is chosen. Any other way of
    ''' closing leaves it at 0.
    ''' </summary>
    Public dr As Integer = 0
    ''' <summary>
    ''' Breadcrumb separator. Each entered folder name is appended after it, and the back buttons
    ''' cut at its last occurrence, so "X &gt;&gt; A &gt;&gt; B" goes back to "X &gt;&gt; A".
    ''' </summary>
    Dim seta As String = " >> "

    'Vars para carregar em background
    Private _Click As Boolean
    ''' <summary>
    ''' _Click is True while a back listing from Button1 or Button8 runs, and its loops stop once
    ''' anything resets it. _Click2 is True while a forward listing or search runs: double-click,
    ''' Enter, Button6 and Pesquisa set it, and back buttons clear it. Each forward listing also
    ''' clears it when it finishes, so an outer listing that resumes from DoEvents after a nested
    ''' one sees False and exits.
    ''' </summary>
    Private _Click2 As Boolean

    '****
    'Carrega propriedades e objs
    '****
    Private Sub FrmTex_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '**Mostra a tab do meio para evitar erro de traços verticais***
        Me.TabControl1.TabPages(1).Show()
        ' The selected tab decides whether PictureBox3 starts with the drive icon or the cloud
        ' icon.
        Dim index As Integer = Me.TabControl1.SelectedIndex

        '**Variaveis bool que gerenciam sessao de processos em plano de fundo**
        _Click = False
        _Click2 = False

        '**Button voltar desativado**
        Button1.Enabled = False

        ' Label1 to Label4 stay hidden. Label1 and Label3 still matter because their Text is the
        ' current folder of each tab, read by navigation, search and import.
        Label1.Visible = False
        Label2.Visible = False
        Label3.Visible = False
        Label4.Visible = False

        Label5.Visible = False

        Pic2.Visible = False '**Carregando**
        Pic2.Visible = False '**Carregando 2**
        lbpesq.Visible = False


        ' Only indexes 0 and 1 are handled, matching the two tabs. Any other index leaves
        ' PictureBox3 unchanged.
        If index = 0 Then '**LOCAL
            PictureBox3.Image = My.Resources.HardDriveIconX

        ElseIf index = 1 Then '**NUVEM
            PictureBox3.Image = My.Resources.icone_cloud

        End If

        '**Verifica na nuvem OwnCloud**
        Verifica()

        '**Oculta Diretórios**
        Ocultar()

        ' Both trees are listed up front, so switching tabs shows a grid that is already filled.
        ' When the cloud root is missing, AddListaNuvem shows Label5 instead of rows.
        AddListaLocal()
        AddListaNuvem()

    End Sub


    '**Arquivos recursivos - LOCAL PC
    Sub AddListaLocal()

        Pic2.Visible = True '**Mostra carregando**
        ' Label1 goes back to the root here. That is what makes Button8 stop climbing once a back
        ' reaches this folder.
        Label1.Text = Directorio
        Label2.Text = Imgs
        ' At the root there is nothing to go back to, so the local back button starts disabled.
        Button8.Enabled = False

        ' If the root is missing, the grid keeps its previous rows. Only Label1 and Label2, just
        ' set, change.
        If IO.Directory.Exists(Directorio) Then

            ' Disposes the previous listing's thumbnails before new rows are added.
            LimpaGrid(DataGridView2)

            Try

                Dim numerot As Integer = 0
                Dim s As String = ""
                Dim t As String = ""
                Dim numero2 As Integer = 0

                '****
                'Diretórios
                '****
                Dim dirinfo = New DirectoryInfo(Directorio)

                ' Each access to the resource gives an image that is shared by every folder row of
                ' this listing.
                Dim pastaico = My.Resources.folder


                ' Only the root's direct children are listed. The recursion is in
                ' PegaTamanhoPasta, which walks each subfolder to size it, so a large subtree
                ' slows down each listing that contains it.
                For Each di In dirinfo.GetDirectories

                    ' The Int64 byte count divided by 1024 is a Double, and storing it in an
                    ' Integer rounds to nearest with ties to even. 1536 bytes gives 2KB, 2560
                    ' gives 2KB and 500 gives 0KB. A total above the Integer range throws, and the
                    ' Catch ends the listing.
                    numerot = PegaTamanhoPasta(di.FullName) / 1024
                    s = numerot & "KB"

                    ' All listings share this row layout: image, name, size text, full path.
                    ' SelectionChanged, the double-click and Enter handlers and Button6 read the
                    ' path from column 3, and the first-letter search reads the name from column
                    ' 1.
                    DataGridView2.Rows.Add(pastaico, di.Name, s, di.FullName)

                Next

                ' Folders come first, then files. Only the five extensions tested pass, compared
                ' after LCase, so ".JPG" counts and other files never appear.
                For Each subArq In dirinfo.GetFiles

                    If LCase(subArq.Extension) = ".jpg" _
                    Or LCase(subArq.Extension) = ".jpeg" _
                    Or LCase(subArq.Extension) = ".png" _
                    Or LCase(subArq.Extension) = ".bmp" _
                    Or LCase(subArq.Extension) = ".gif" Then

                        ' Bitmap.FromFile keeps the file open for as long as the bitmap lives, and
                        ' LimpaGrid disposes it when the grid is next cleared. A
                        ' file with an image extension that GDI+ cannot decode throws, and the
                        ' Catch ends the listing there.
                        Dim bmp As Bitmap = Bitmap.FromFile(subArq.FullName)

                        ' File sizes use the same KB rounding as folders, taken from
                        ' FileInfo.Length.
                        numero2 = subArq.Length / 1024
                        t = numero2 & "KB"

                        DataGridView2.Rows.Add(bmp, subArq.Name, t, subArq.FullName)

                    End If

                Next

                Pic2.Visible = False

            Catch ex As Exception
                ' Any failure ends the listing with the rows added so far, for example a subfolder
                ' that cannot be read while sizing or an image that will not decode.
                MsgBox("Há algum problema com os diretórios requisitados")

            End Try

        End If

        ' Runs on every path, including a missing root and a caught exception.
        Pic2.Visible = False 'Fecha carregando

    End Sub


    '**Arquivos recursivos - NUVEM
    Sub AddListaNuvem()

        Pic2.Visible = True

        ' Label3 goes back to the cloud root, so Button1_Click now treats the cloud tab as being
        ' at the top.
        Label3.Text = DirectorioWeb
        Label4.Text = ImgsWeb

        ' A missing cloud root takes the Else branch. There Label5 reports no access and
        ' DataGridView1 keeps what it held.
        If IO.Directory.Exists(DirectorioWeb) Then

            LimpaGrid(DataGridView1)

            Try

                Dim numerot As Integer = 0
                Dim s As String = ""
                Dim t As String = ""
                Dim numero2 As Integer = 0

                '****
                'Diretórios
                '****
                Dim dirinfo = New DirectoryInfo(DirectorioWeb)

                Dim pastaico = My.Resources.folder


                ' The listing is the same as in AddListaLocal, but it fills DataGridView1 from the
                ' cloud root.
                For Each di In dirinfo.GetDirectories

                    numerot = PegaTamanhoPasta(di.FullName) / 1024
                    s = numerot & "KB"

                    DataGridView1.Rows.Add(pastaico, di.Name, s, di.FullName)

                Next

                For Each subArq In dirinfo.GetFiles

                    If LCase(subArq.Extension) = ".jpg" _
                    Or LCase(subArq.Extension) = ".jpeg" _
                    Or LCase(subArq.Extension) = ".png" _
                    Or LCase(subArq.Extension) = ".bmp" _
                    Or LCase(subArq.Extension) = ".gif" Then

                        Dim bmp As Bitmap = Bitmap.FromFile(subArq.FullName)

                        numero2 = subArq.Length / 1024
                        t = numero2 & "KB"

                        DataGridView1.Rows.Add(bmp, subArq.Name, t, subArq.FullName)

                    End If

                Next

                Pic2.Visible = False

            Catch ex As Exception

                ' On this tab any exception is reported as restricted cloud access, not with its
                ' own message.
                MsgBox("O acesso aos modelos em nuvem está atualmente restrito. Entre em contato com a CyneVex.")

            End Try

        Else

            Label5.Visible = True

            Label5.Text = "Sem acesso a nuvem!"

            ' Centres Label5 over the grid. A 400-pixel grid and a 120-pixel label give Left = 200
            ' - 60 = 140.
            Label5.Left = DataGridView1.Width / 2 - (Label5.Width) / 2

        End If

        Pic2.Visible = False 'Fecha carregando

    End Sub


    '****
    'Botão Cancelar/Sair
    '****
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

        '**Enviando _Click pra false para parar a thread
        '**da pesquisa caso seja nothing e evitar erros**
        _Click = False
        _Click2 = False

        ' Dispose(True) followed by Close sit in a Try with an empty Catch, so an exception from
        ' either is ignored. The flags above are reset first so a paused listing stops when
        ' control returns to it.
        Try
            Dispose(True)
            Close()

        Catch ex As Exception
        End Try

    End Sub

    '****
    'Leitura recursiva do tamanho da pasta
    '****
    Public Function PegaTamanhoPasta(ByVal Caminho As String) As Int64

        ' Depth-first sum of every file length below Caminho. A folder holding a 1000-byte file
        ' and a subfolder with a 2000-byte file returns 3000, shown by the callers as 3KB.
        Dim Soma As Int64
        Soma = 0

        ' GetDirectories and GetFiles throw on a missing or unreadable folder. Nothing here
        ' catches that, so the exception reaches the Catch of the listing that asked for the size.
        For Each Dir As String In IO.Directory.GetDirectories(Caminho)

            Soma += PegaTamanhoPasta(Dir)

        Next
        For Each Arq As String In IO.Directory.GetFiles(Caminho)

            Dim Info As New IO.FileInfo(Arq)
            Soma += Info.Length

        Next

        Return Soma

    End Function

    '****
    'Limpa o grid e libera as imagens das linhas
    '****
    Private Sub LimpaGrid(ByVal grid As DataGridView)

        ' The cell values are collected before Rows.Clear, because after the clear the rows and
        ' their references are gone.
        Dim imagens As New List(Of Object)
        For Each row As DataGridViewRow In grid.Rows
            imagens.Add(row.Cells(0).Value)
        Next

        grid.Rows.Clear()

        ' OfType skips Nothing and non-image values, so rows without a thumbnail cause no error.
        ' Disposing only after the clear means no remaining row still shows a disposed image.
        For Each img In imagens.OfType(Of Image)
            img.Dispose()
        Next

    End Sub


    '****
    'Segura posição do último objeto clicado
    '****
    Private Sub DataGridView2_SelectionChanged() Handles DataGridView2.SelectionChanged

        ' Preview: a file path loads the image, and a folder path shows the folder picture. Any
        ' other value, or no current row, leaves the previous preview in place. Each file preview
        ' opens the file again and holds it until the next preview replaces and disposes it.
        If Me.DataGridView2.CurrentRow Is Nothing Then Exit Sub
        Dim i As Integer
        i = Me.DataGridView2.CurrentRow.Index '**Pega posição da linha
        Dim texto As String = Me.DataGridView2.Rows.Item(i).Cells(3).Value '**Pega caminho da linha (referência)

        ' The old image is kept so it can be disposed once replaced. The reference comparison
        ' below stops the image just assigned from being disposed when nothing new was loaded.
        Dim anterior As Image = PictureBox1.Image

        If File.Exists(texto) Then
            PictureBox1.Image = System.Drawing.Bitmap.FromFile(texto)
        ElseIf IO.Directory.Exists(texto) Then
            PictureBox1.Image = My.Resources.Pastadearquivos
        End If
        If anterior IsNot Nothing AndAlso anterior IsNot PictureBox1.Image Then anterior.Dispose()

    End Sub

    ''' <summary>
    ''' This is the same preview for the cloud grid. Both grids share PictureBox1, so the grid that
    ''' changed selection last decides what is shown.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged() Handles DataGridView1.SelectionChanged

        If Me.DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim i As Integer
        i = Me.DataGridView1.CurrentRow.Index
        Dim texto As String = Me.DataGridView1.Rows.Item(i).Cells(3).Value

        Dim anterior As Image = PictureBox1.Image

        If File.Exists(texto) Then
            PictureBox1.Image = System.Drawing.Bitmap.FromFile(texto)
        ElseIf IO.Directory.Exists(texto) Then
            PictureBox1.Image = My.Resources.Pastadearquivos
        End If
        If anterior IsNot Nothing AndAlso anterior IsNot PictureBox1.Image Then anterior.Dispose()

    End Sub

    '****
    'Duplo Click nos datagridviews
    '****
    Private Sub DataGridView2_CellDoubleClick() Handles DataGridView2.CellDoubleClick

        ' _Click going False stops a back listing paused in DoEvents.
        _Click2 = True
        _Click = False
        '**Força threads a serem destruidas.**
        '**Evita erros decorrente de processos em plano de fundo. (Invoke)**

        Me.Update() '**Controle de exceções processos em plano de fundo

        Pic2.Visible = True

        Button8.Enabled = True 'Botão voltar habilitado
        Dim i As Integer
        ' Uses the current row, which the click has already made current, not the clicked cell's
        ' event data.
        i = Me.DataGridView2.CurrentRow.Index '**Pega posição da linha**
        Dim texto1 As String = Me.DataGridView2.Rows.Item(i).Cells(1).Value '**Pega coluna da row pelo indice = 1

        Dim texto As String = Me.DataGridView2.Rows.Item(i).Cells(3).Value '**Pega coluna da row pelo indice = 3 (a oculta)

        Dim d As Bitmap = My.Resources.folder

        ' Only folders are entered. Double-clicking a file row does nothing beyond the preview
        ' SelectionChanged already showed, whereas Enter and Button6 return the file and close the
        ' form.
        If Directory.Exists(texto) Then
            ' The breadcrumb grows by separator and name: "X" plus folder "Madeira" becomes "X >>
            ' Madeira". Label1 takes the full path, which the back button later shortens.
            lbCategoria1.Text = lbCategoria1.Text + seta + texto1
            lbCategoria1.Update()
            Label1.Text = texto
            Label1.Update()

            Dim file1 As FileInfo
            Dim dire1, subdire As DirectoryInfo
            Dim n As String = ""
            Dim s As String = ""
            Dim numero As Integer = 0
            Dim numero2 As Integer = 0

            ' The folder is read back from Label1, the current location that Button8, the search
            ' and btnImport also use.
            dire1 = New DirectoryInfo(Me.Label1.Text)
            LimpaGrid(DataGridView2)
            Try
                '****
                'Add Diretorios na Lista
                '****

                For Each subdire In dire1.GetDirectories

                    ' DoEvents keeps the form responsive but lets other clicks run inside this
                    ' loop. The flag test after it is what ends this listing when such a click has
                    ' cleared _Click2.
                    System.Windows.Forms.Application.DoEvents()

                    numero = PegaTamanhoPasta(subdire.FullName) / 1024
                    n = numero & "KB"

                    If _Click2 = False Then
                        Exit Sub
                    End If
                    DataGridView2.Rows.Add(d, subdire.Name, n, subdire.FullName)

                Next

                For Each file1 In dire1.GetFiles

                    System.Windows.Forms.Application.DoEvents()

                    If LCase(file1.Extension) = ".jpg" _
                    Or LCase(file1.Extension) = ".jpeg" _
                    Or LCase(file1.Extension) = ".png" _
                    Or LCase(file1.Extension) = ".bmp" _
                    Or LCase(file1.Extension) = ".gif" Then

                        Dim bmp As Bitmap = Bitmap.FromFile(file1.FullName)

                        numero2 = file1.Length / 1024
                        s = numero2 & "KB"

                        If _Click2 = False Then
                            Exit Sub
                        End If
                        DataGridView2.Rows.Add(bmp, file1.Name, s, file1.FullName)

                    End If
                Next

            Catch ex As Exception
                ' A caught error keeps the rows added so far. The code below still hides the
                ' loading picture and clears the flag.
                MsgBox(ex.Message)

            End Try
        End If

        Pic2.Visible = False

        ' Clearing the flag tells any outer listing paused in DoEvents to stop at its next check.
        _Click2 = False

    End Sub

    ''' <summary>
    ''' Cloud counterpart of the local double-click. It uses DataGridView1, Label3, lbCategoria2 and
    ''' Button1 as the back button.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick() Handles DataGridView1.CellDoubleClick

        _Click2 = True
        _Click = False

        Me.Update() '**Controle de exceções processos em plano de fundo**

        Pic2.Visible = True

        Button1.Enabled = True 'Botão voltar habilitado
        Dim i As Integer
        i = Me.DataGridView1.CurrentRow.Index
        Dim texto1 As String = Me.DataGridView1.Rows.Item(i).Cells(1).Value

        Dim texto As String = Me.DataGridView1.Rows.Item(i).Cells(3).Value

        Dim d As Bitmap = My.Resources.folder

        ' Only folder rows are entered, as on the local tab. The breadcrumb and Label3 change
        ' before the listing, so they already point to the new folder if the listing fails.
        If Directory.Exists(texto) Then
            lbCategoria2.Text = lbCategoria2.Text + seta + texto1
            lbCategoria2.Update()
            Label3.Text = texto
            Label3.Update()

            Dim file1 As FileInfo
            Dim dire1, subdire As DirectoryInfo
            Dim n As String = ""
            Dim s As String = ""
            Dim numero As Integer = 0
            Dim numero2 As Integer = 0

            dire1 = New DirectoryInfo(Me.Label3.Text)

            LimpaGrid(DataGridView1)
            Try
                '****
                'Add Diretorios na Lista
                '****

                For Each subdire In dire1.GetDirectories

                    System.Windows.Forms.Application.DoEvents()

                    numero = PegaTamanhoPasta(subdire.FullName) / 1024
                    n = numero & "KB"

                    If _Click2 = False Then
                        Exit Sub
                    End If
                    DataGridView1.Rows.Add(d, subdire.Name, n, subdire.FullName)

                Next

                For Each file1 In dire1.GetFiles

                    System.Windows.Forms.Application.DoEvents()

                    If LCase(file1.Extension) = ".jpg" _
                    Or LCase(file1.Extension) = ".jpeg" _
                    Or LCase(file1.Extension) = ".png" _
                    Or LCase(file1.Extension) = ".bmp" _
                    Or LCase(file1.Extension) = ".gif" Then

                        Dim bmp As Bitmap = Bitmap.FromFile(file1.FullName)

                        numero2 = file1.Length / 1024
                        s = numero2 & "KB"

                        If _Click2 = False Then
                            Exit Sub
                        End If
                        DataGridView1.Rows.Add(bmp, file1.Name, s, file1.FullName)

                    End If
                Next

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

        Pic2.Visible = False

        _Click2 = False

    End Sub


    '****
    'Botão de Retorno
    '****
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Back on the cloud tab. _Click True arms this handler's own loop checks, and _Click2
        ' False stops a forward listing paused in DoEvents.
        _Click = True
        _Click2 = False

        Pic2.Visible = True '**Habilita animação carregando

        Me.Update() '**Controle de exceções processos em plano de fundo**

        Dim caminho As String = Label3.Text 'Recebe o valor da propriedade text do componente
        Dim texto2 As String = lbCategoria2.Text 'Recebe o valor da propriedade text do componente

        ' At the root, the step up is replaced by a full reload through AddListaNuvem. The
        ' comparison is an exact string match with DirectorioWeb.
        If Not caminho = DirectorioWeb Then 'Pré-requisito para voltar

            Pic2.Visible = True '**Habilita animação carregando**

            ' Drops the last path component. Label3 "C:\T\Madeira\Pinho" becomes "C:\T\Madeira",
            ' and a second back gives "C:\T". If that equals DirectorioWeb, the next click takes
            ' the root branch and disables Button1.
            caminho = caminho.Substring(0, caminho.LastIndexOf(IO.Path.DirectorySeparatorChar)) 'Remove o último diretório
            ' The breadcrumb loses its last separator and name the same way, so it keeps one entry
            ' per level of Label3.
            texto2 = texto2.Substring(0, texto2.LastIndexOf(seta)) 'Remove o último categoria
            Label3.Text = caminho
            lbCategoria2.Text = texto2
            Label3.Update()

            Dim file1 As FileInfo
            Dim dire1, subdire As DirectoryInfo
            Dim n As String = ""
            Dim s As String = ""
            Dim numero As Integer = 0
            Dim numero2 As Integer = 0

            dire1 = New DirectoryInfo(caminho)
            Dim folder As Bitmap = My.Resources.folder

            LimpaGrid(DataGridView1)
            Try
                '****
                'Add Diretorios na Lista
                '****

                For Each subdire In dire1.GetDirectories

                    System.Windows.Forms.Application.DoEvents()

                    numero = PegaTamanhoPasta(subdire.FullName) / 1024
                    n = numero & "KB"

                    ' This loop tests _Click, not _Click2, so a forward action started during
                    ' DoEvents ends it and leaves the grid with the rows added so far.
                    If _Click = False Then
                        Exit Sub
                    End If
                    DataGridView1.Rows.Add(folder, subdire.Name, n, subdire.FullName)

                Next

                For Each file1 In dire1.GetFiles

                    System.Windows.Forms.Application.DoEvents()

                    If LCase(file1.Extension) = ".jpg" _
                    Or LCase(file1.Extension) = ".jpeg" _
                    Or LCase(file1.Extension) = ".png" _
                    Or LCase(file1.Extension) = ".bmp" _
                    Or LCase(file1.Extension) = ".gif" Then

                        Dim bmp As Bitmap = Bitmap.FromFile(file1.FullName)

                        numero2 = file1.Length / 1024
                        s = numero2 & "KB"

                        If _Click = False Then
                            Exit Sub
                        End If
                        DataGridView1.Rows.Add(bmp, file1.Name, s, file1.FullName)

                    End If
                Next

            Catch ex As Exception
                ' Unlike the other listings, this one shows the full exception text, including the
                ' stack trace.
                MsgBox(ex.ToString)

            End Try

            ' Leaves no row highlighted after the step up.
            DataGridView1.ClearSelection()

        Else

            ' The reload also resets Label3 to the root, and the back button is disabled because
            ' nothing lies above the root.
            AddListaNuvem() 'Add novamente a lista
            Button1.Enabled = False 'Desativa o botão voltar

        End If

        'FINAL
        Pic2.Visible = False

        _Click = False

    End Sub

    '****
    'Botão de Retorno
    '****
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' Local counterpart of Button1_Click. It uses Label1, lbCategoria1 and DataGridView2, with
        ' Directorio as the stopping point.
        _Click = True
        _Click2 = False

        Pic2.Visible = True '**Habilita animação carregando

        Me.Update() '**Controle de exceções processos em plano de fundo**

        Dim caminho As String = Label1.Text 'Recebe o valor da propriedade text do componente
        Dim texto2 As String = lbCategoria1.Text 'Recebe o valor da propriedade text do componente

        If Not caminho = Directorio Then 'Pré-requisito para voltar

            Pic2.Visible = True '**Habilita animação carregando

            ' Same component and breadcrumb trimming as on the cloud tab, applied to Label1 and
            ' lbCategoria1.
            caminho = caminho.Substring(0, caminho.LastIndexOf(IO.Path.DirectorySeparatorChar)) 'Remove o último diretório
            texto2 = texto2.Substring(0, texto2.LastIndexOf(seta)) 'Remove o último categoria
            Label1.Text = caminho
            lbCategoria1.Text = texto2
            Label1.Update()

            Dim file1 As FileInfo
            Dim dire1, subdire As DirectoryInfo
            Dim n As String = ""
            Dim s As String = ""
            Dim numero As Integer = 0
            Dim numero2 As Integer = 0

            dire1 = New DirectoryInfo(caminho)
            Dim folder As Bitmap = My.Resources.folder

            LimpaGrid(DataGridView2)
            Try

                '****
                'Add Diretorios na Lista
                '****
                For Each subdire In dire1.GetDirectories

                    System.Windows.Forms.Application.DoEvents()
                    numero = PegaTamanhoPasta(subdire.FullName) / 1024
                    n = numero & "KB"

                    If _Click = False Then
                        Exit Sub
                    End If
                    DataGridView2.Rows.Add(folder, subdire.Name, n, subdire.FullName)

                Next

                '****
                'Add Arquivos na Lista
                '****
                For Each file1 In dire1.GetFiles

                    System.Windows.Forms.Application.DoEvents()

                    If LCase(file1.Extension) = ".jpg" _
                     Or LCase(file1.Extension) = ".jpeg" _
                     Or LCase(file1.Extension) = ".png" _
                     Or LCase(file1.Extension) = ".bmp" _
                     Or LCase(file1.Extension) = ".gif" Then

                        Dim bmp As Bitmap = Bitmap.FromFile(file1.FullName)

                        numero2 = file1.Length / 1024
                        s = numero2 & "KB"

                        If _Click = False Then
                            Exit Sub
                        End If

                        DataGridView2.Rows.Add(bmp, file1.Name, s, file1.FullName)

                    End If

                Next

            Catch ex As Exception

                MsgBox(ex.Message)

            End Try

            DataGridView2.ClearSelection()

        Else

            AddListaLocal() '**Add novamente a lista
            Button8.Enabled = False '**Desativa o botão voltar

        End If

        'FINAL
        Pic2.Visible = False

        _Click = False

    End Sub

    '****
    'TabMenu Itens de Controle
    '****
    Private Sub TabControl1_Selecting(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Selecting
        ' Keeps the header in step with the tab. Index 1 shows the cloud icon, rechecks through
        ' Verifica, shows lbCategoria2 and hides btnImport, since import relists only the local
        ' folder in Label1. Index 0 does the reverse.
        Dim index As Integer = Me.TabControl1.SelectedIndex

        If index = 1 Then 'NUVEM
            PictureBox3.Image = My.Resources.icone_cloud
            PictureBox3.Update()
            ' Verifica runs on every switch to this tab, so its install prompt comes back each
            ' time the folder it looks for is absent.
            Verifica()

            lbCategoria2.Visible = True
            lbCategoria1.Visible = False

            btnImport.Visible = False

            lbCategoria1.Update()
            lbCategoria2.Update()
            DataGridView2.ClearSelection()

        ElseIf index = 0 Then 'LOCAL
            PictureBox3.Image = My.Resources.HardDriveIconX
            PictureBox3.Update()

            btnImport.Visible = True

            lbCategoria1.Visible = True
            lbCategoria2.Visible = False

            lbCategoria1.Update()
            lbCategoria2.Update()
            DataGridView1.ClearSelection()

        End If

    End Sub

    ''' <summary>
    ''' Open button for the current row of the visible tab's grid. A folder is entered as a
    ''' double-click would enter it, while a file is returned through dirtx and dr and the form
    ''' closes.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        Pic2.Visible = True
        Me.Update()


        _Click2 = True '**Força threads a serem destruidas.
        _Click = False
        '**Evita erros decorrente de processos em plano de fundo. (Invoke)**

        Dim index As Integer = Me.TabControl1.SelectedIndex
        ' With no current row on the selected tab, neither branch runs, and the handler only
        ' toggles the loading picture and clears _Click2.
        If index = 0 AndAlso Me.DataGridView2.CurrentRow IsNot Nothing Then 'LOCAL

            Dim i As Integer
            i = Me.DataGridView2.CurrentRow.Index
            Dim texto1 As String = Me.DataGridView2.Rows.Item(i).Cells(1).Value '**direitório clicado dois cliques**

            Dim texto As String = Me.DataGridView2.Rows.Item(i).Cells(3).Value '**caminho abs direitório clicado (2 cliks)**

            Dim n As String = ""
            Dim s As String = ""
            Dim numero As Integer = 0
            Dim numero2 As Integer = 0

            Dim d As Bitmap = My.Resources.folder

            ' A row path that is neither an existing folder nor an existing file matches neither
            ' branch, so nothing changes.
            If Directory.Exists(texto) Then

                Pic2.Visible = True

                Button8.Enabled = True 'Botão voltar habilitado

                num = num + 1

                lbCategoria1.Text = lbCategoria1.Text + seta + texto1
                lbCategoria1.Update()
                Label1.Text = texto
                Label1.Update()

                Dim file1 As FileInfo
                Dim dire1, subdire As DirectoryInfo

                dire1 = New DirectoryInfo(Me.Label1.Text)
                '**Começo da recursão até o ultimo objeto**
                LimpaGrid(DataGridView2)
                Try
                    '****
                    'Add Diretorios na Lista
                    '****
                    For Each subdire In dire1.GetDirectories

                        System.Windows.Forms.Application.DoEvents()
                        numero = PegaTamanhoPasta(subdire.FullName) / 1024
                        n = numero & "KB"

                        If _Click2 = False Then
                            Exit Sub
                        End If
                        DataGridView2.Rows.Add(d, subdire.Name, n, subdire.FullName)
                    Next

                    '****
                    'Add Arquivos na Lista
                    '****
                    For Each file1 In dire1.GetFiles

                        System.Windows.Forms.Application.DoEvents()

                        If LCase(file1.Extension) = ".jpg" _
                        Or LCase(file1.Extension) = ".jpeg" _
                        Or LCase(file1.Extension) = ".png" _
                        Or LCase(file1.Extension) = ".bmp" _
                        Or LCase(file1.Extension) = ".gif" Then

                            Dim bmp As Bitmap = Bitmap.FromFile(file1.FullName)

                            numero2 = file1.Length / 1024
                            s = numero2 & "KB"

                            If _Click2 = False Then
                                Exit Sub
                            End If
                            DataGridView2.Rows.Add(bmp, file1.Name, s, file1.FullName)

                        End If
                    Next

                Catch ex As Exception

                    MsgBox(ex.Message)

                End Try

            ElseIf File.Exists(texto) Then

                ' The button's DialogResult property becomes OK before Close. The chosen path and
                ' the flag set next are what carry the pick out of the form.
                Button6.DialogResult = DialogResult.OK

                dirtx = texto

                dr = 1

                Close()

            End If

            Pic2.Visible = False

        ElseIf index = 1 AndAlso Me.DataGridView1.CurrentRow IsNot Nothing Then 'REDE

            Dim i As Integer
            i = Me.DataGridView1.CurrentRow.Index
            Dim texto1 As String = Me.DataGridView1.Rows.Item(i).Cells(1).Value

            Dim texto As String = Me.DataGridView1.Rows.Item(i).Cells(3).Value

            Dim n As String = ""
            Dim s As String = ""
            Dim numero As Integer = 0
            Dim numero2 As Integer = 0

            Dim d As Bitmap = My.Resources.folder

            If Directory.Exists(texto) Then

                Pic2.Visible = True '**Habilita animação carregando

                Button1.Enabled = True 'Botão voltar habilitado

                num2 = num2 + 1

                lbCategoria2.Text = lbCategoria2.Text + seta + texto1
                lbCategoria2.Update()
                Label3.Text = texto
                Label3.Update()

                Dim file1 As FileInfo
                Dim dire1, subdire As DirectoryInfo

                dire1 = New DirectoryInfo(Me.Label3.Text)

                '**Começo da recursão até o ultimo objeto**
                LimpaGrid(DataGridView1)

                Try
                    '****
                    'Add Diretorios na Lista
                    '****
                    For Each subdire In dire1.GetDirectories

                        System.Windows.Forms.Application.DoEvents()
                        numero = PegaTamanhoPasta(subdire.FullName) / 1024
                        n = numero & "KB"

                        If _Click2 = False Then
                            Exit Sub
                        End If
                        DataGridView1.Rows.Add(d, subdire.Name, n, subdire.FullName)

                    Next

                    '****
                    'Add Arquivos na Lista
                    '****
                    For Each file1 In dire1.GetFiles

                        System.Windows.Forms.Application.DoEvents()

                        If LCase(file1.Extension) = ".jpg" _
                        Or LCase(file1.Extension) = ".jpeg" _
                        Or LCase(file1.Extension) = ".png" _
                        Or LCase(file1.Extension) = ".bmp" _
                        Or LCase(file1.Extension) = ".gif" Then

                            Dim bmp As Bitmap = Bitmap.FromFile(file1.FullName)

                            numero2 = file1.Length / 1024
                            s = numero2 & "KB"

                            If _Click2 = False Then
                                Exit Sub
                            End If
                            DataGridView1.Rows.Add(bmp, file1.Name, s, file1.FullName)

                        End If
                    Next

                Catch ex As Exception

                    MsgBox(ex.Message)

                End Try
            ElseIf File.Exists(texto) Then '**SE UM ARQUIVO FOR SELECIONADO A FORMA RETORNA
                Button6.DialogResult = DialogResult.OK

                dirtx = texto

                dr = 1

                Close()
            End If

            Pic2.Visible = False

        End If

        ' Reached when the listing finishes or a file was chosen. Clearing _Click2 stops any outer
        ' listing paused in DoEvents.
        _Click2 = False

        Pic2.Visible = False
    End Sub

    Private Sub Form1_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        ' Runs whenever the form is shown or hidden. It reports missing cloud access again and
        ' restores the header for the selected tab, like TabControl1_Selecting but without
        ' touching btnImport.
        If Not IO.Directory.Exists(DirectorioWeb) Then
            Label5.Visible = True
            Label5.Text = "Sem acesso a nuvem!"
            ' Here Label5 is centred on DataGridView2's width, where AddListaNuvem uses
            ' DataGridView1's width.
            Label5.Left = DataGridView2.Width / 2 - (Label5.Width) / 2
        End If

        Dim n As Integer = TabControl1.SelectedIndex

        If n = 1 Then
            PictureBox3.Image = My.Resources.icone_cloud
            PictureBox3.Update()
            Verifica()

            lbCategoria2.Visible = True
            lbCategoria1.Visible = False

            lbCategoria1.Update()
            lbCategoria2.Update()
            DataGridView2.ClearSelection()
        ElseIf n = 0 Then
            PictureBox3.Image = My.Resources.HardDriveIconX
            PictureBox3.Update()

            lbCategoria1.Visible = True
            lbCategoria2.Visible = False

            lbCategoria1.Update()
            lbCategoria2.Update()
            DataGridView1.ClearSelection()
        End If


    End Sub


    '****
    'Oculta diretórios
    '****
    Private Sub Ocultar()

        ' Everything in this branch depends on the Nuvem folder existing. It hides that folder and
        ' DirectorioWeb, deletes sample content under NuvemB and deletes a shortcut under
        ' IcoNuvem.
        If IO.Directory.Exists(Nuvem) Then '**Owncloud

            ' File.SetAttributes replaces all attributes with the single value given, so any other
            ' attribute the folder had is dropped.
            IO.File.SetAttributes(Nuvem, FileAttributes.Hidden)

            If IO.Directory.Exists(DirectorioWeb) Then
                IO.File.SetAttributes(DirectorioWeb, FileAttributes.Hidden)
            End If

            ' These paths are joined by plain concatenation, so NuvemB and IcoNuvem must end with
            ' a separator for the names to fall inside those folders.
            If IO.Directory.Exists(NuvemB & "photos") Then
                ' A recursive delete removes the folder and all its contents without asking. An
                ' I/O error here is not caught, so it leaves Ocultar and the Load handler that
                ' called it.
                IO.Directory.Delete(NuvemB & "photos", True)
            End If
            If IO.Directory.Exists(NuvemB & "music") Then
                IO.Directory.Delete(NuvemB & "music", True)
            End If

            If IO.Directory.Exists(NuvemB & "documents") Then
                IO.Directory.Delete(NuvemB & "documents", True)
            End If

            If IO.File.Exists(NuvemB & "ownCloudUserManual.pdf") Then
                IO.File.Delete(NuvemB & "ownCloudUserManual.pdf")
            End If

            If IO.File.Exists(IcoNuvem & "ownCloud.lnk") Then
                IO.File.Delete(IcoNuvem & "ownCloud.lnk")
            End If

        ElseIf IO.Directory.Exists(ImgsWeb) Then 'TX FIXOS
            IO.File.SetAttributes(ImgsWeb, FileAttributes.Hidden)
        End If

    End Sub

    '****
    'Verifica Sistema da OwnCloud
    '****
    Private Sub Verifica()

        ' Looks for the sync folder in the user's home, built from the HOMEDRIVE and HOMEPATH
        ' environment variables. Only when it is absent is the user asked about installing.
        If Not IO.Directory.Exists(Environ("HOMEDRIVE") & Environ("HOMEPATH") & "\ownCloud") Then

            Dim r As MsgBoxResult
            ' Answering No just returns, and the form carries on without the folder.
            r = MsgBox("Para uso das texturas em nuvem é necessário ter o OwnCloud instalado em seu computador. Deseja instalar o OwnCloud agora?", MsgBoxStyle.YesNo)
            If r = MsgBoxResult.Yes Then

                '**Install OwnCloud
                Try
                    Me.Focus()
                    ' If setup fails to start, the error is shown and the form stays open.
                    Process.Start(My.Application.Info.DirectoryPath & "\ownCloud-1.5.4.2686-setup.exe", "1")

                    ' The form closes once the setup process has been started from the
                    ' application's own folder with the argument "1".
                    Me.Close()

                Catch ex As Exception

                    MsgBox(ex.Message)

                End Try

            End If
        End If

    End Sub


#Region "Pesquisa DataGridView"

    ''' <summary>
    ''' Chooses the grid by tab: DataGridView2 for 0, DataGridView1 for 1. Any other index leaves
    ''' the result at -1.
    ''' </summary>
    Private Function getDataGridViewIndex(ByVal id As String) As Integer

        Dim retorno As Integer
        Dim tabPage As Integer = Me.TabControl1.SelectedIndex

        ' -1 means "no match".
        retorno = -1

        Try

            If tabPage = 0 Then

                For Each row As DataGridViewRow In DataGridView2.Rows

                    ' IsNewRow skips the placeholder row that an editable grid shows at its end.
                    If Not row.IsNewRow Then

                        ' Keeps only the first character: "Pinho.jpg" gives "P". Matching is by
                        ' first letter, case-insensitive, and the first such row wins.
                        Dim current As String = row.Cells(1).Value.ToString.Substring(0, 1)

                        If LCase(current) = LCase(id) Then
                            retorno = row.Index
                            Exit For
                        End If

                    End If

                Next

            Else

                If tabPage = 1 Then

                    For Each row As DataGridViewRow In DataGridView1.Rows

                        If Not row.IsNewRow Then

                            Dim current As String = row.Cells(1).Value.ToString.Substring(0, 1)

                            If LCase(current) = LCase(id) Then
                                retorno = row.Index
                                Exit For
                            End If

                        End If

                    Next

                End If

            End If

        Catch ex As Exception

            ' An exception, such as Substring(0, 1) on an empty name, is shown, and -1 is still
            ' returned, so the caller moves nothing.
            MsgBox(ex.Message & " --> " & ex.ToString)

        End Try

        Return retorno

    End Function

    Private Sub DataGridView2_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView2.KeyDown
        ' Enter on a row works like Button6: a folder is entered, while a file is returned and the
        ' form closes. Any other key falls to the Tab check.
        If e.KeyValue = Keys.Enter AndAlso Me.DataGridView2.CurrentRow IsNot Nothing Then

            _Click2 = True
            _Click = False

            Dim d As Bitmap = My.Resources.folder

            Dim i As Integer = Me.DataGridView2.CurrentRow.Index
            Dim texto1 As String = Me.DataGridView2.Rows.Item(i).Cells(1).Value
            Dim texto As String = Me.DataGridView2.Rows.Item(i).Cells(3).Value
            Dim dirtrabalho As DirectoryInfo
            Dim n As String = ""
            Dim s As String = ""
            Dim numero As Integer = 0
            Dim numero2 As Integer = 0

            ' A folder is listed into DataGridView2 with the same flag checks as the double-click,
            ' after Button8 is enabled and the breadcrumb and Label1 are extended.
            If Directory.Exists(texto) Then

                Pic2.Visible = True
                Button8.Enabled = True

                lbCategoria1.Text = lbCategoria1.Text + seta + texto1
                lbCategoria1.Update()
                Label1.Text = texto
                Label1.Update()

                Dim trabalhando As FileInfo
                Dim dt As DirectoryInfo = New DirectoryInfo(Me.Label1.Text)
                LimpaGrid(DataGridView2)

                Try
                    '****
                    'Add Diretorios na Lista
                    '****
                    For Each dirtrabalho In dt.GetDirectories

                        System.Windows.Forms.Application.DoEvents()

                        numero = PegaTamanhoPasta(dirtrabalho.FullName) / 1024
                        n = numero & "KB"
                        If _Click2 = False Then
                            Exit Sub
                        End If
                        DataGridView2.Rows.Add(d, dirtrabalho.Name, n, dirtrabalho.FullName)
                    Next

                    '****
                    'Add Arquivos na Lista
                    '****
                    For Each trabalhando In dt.GetFiles

                        System.Windows.Forms.Application.DoEvents()

                        If LCase(trabalhando.Extension) = ".jpg" _
                        Or LCase(trabalhando.Extension) = ".jpeg" _
                        Or LCase(trabalhando.Extension) = ".png" _
                        Or LCase(trabalhando.Extension) = ".bmp" _
                        Or LCase(trabalhando.Extension) = ".gif" Then

                            Dim bmp As Bitmap = Bitmap.FromFile(trabalhando.FullName)
                            numero2 = trabalhando.Length / 1024
                            s = numero2 & "KB"

                            If _Click2 = False Then
                                Exit Sub
                            End If
                            DataGridView2.Rows.Add(bmp, trabalhando.Name, s, trabalhando.FullName)
                        End If
                    Next

                Catch ex As Exception

                    MsgBox(ex.Message)

                End Try

            ElseIf File.Exists(texto) Then '**Pré-requisito arquivo**

                Button6.DialogResult = DialogResult.OK

                dirtx = texto

                dr = 1 '*Reconhecerá que é um arquivo*

                Close() 'Fecha a forma de texturas

            End If
            Pic2.Visible = False
            _Click = False

        Else

            ' Tab moves focus to Button6, so the open button can be reached straight from the
            ' grid.
            If e.KeyValue = Keys.Tab Then
                Button6.Select()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Cloud counterpart of the Enter handling. It uses DataGridView1, Label3, lbCategoria2 and
    ''' Button1.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyValue = Keys.Enter AndAlso Me.DataGridView1.CurrentRow IsNot Nothing Then

            _Click2 = True
            _Click = False

            Dim d As Bitmap = My.Resources.folder

            Dim i As Integer = Me.DataGridView1.CurrentRow.Index
            Dim texto1 As String = Me.DataGridView1.Rows.Item(i).Cells(1).Value
            Dim texto As String = Me.DataGridView1.Rows.Item(i).Cells(3).Value
            Dim dirtrabalho As DirectoryInfo
            Dim n As String = ""
            Dim s As String = ""
            Dim numero As Integer = 0
            Dim numero2 As Integer = 0

            If Directory.Exists(texto) Then

                Pic2.Visible = True
                Button1.Enabled = True

                lbCategoria2.Text = lbCategoria2.Text + seta + texto1
                lbCategoria2.Update()
                Label3.Text = texto
                Label3.Update()

                Dim trabalhando As FileInfo
                Dim dt As DirectoryInfo = New DirectoryInfo(Label3.Text)

                LimpaGrid(DataGridView1)

                Try
                    '****
                    'Add Diretorios na Lista
                    '****
                    For Each dirtrabalho In dt.GetDirectories

                        System.Windows.Forms.Application.DoEvents()

                        numero = PegaTamanhoPasta(dirtrabalho.FullName) / 1024
                        n = numero & "KB"
                        If _Click2 = False Then
                            Exit Sub
                        End If
                        DataGridView1.Rows.Add(d, dirtrabalho.Name, n, dirtrabalho.FullName)
                    Next

                    '****
                    'Add Arquivos na Lista
                    '****
                    For Each trabalhando In dt.GetFiles

                        System.Windows.Forms.Application.DoEvents()

                        If LCase(trabalhando.Extension) = ".jpg" _
                        Or LCase(trabalhando.Extension) = ".jpeg" _
                        Or LCase(trabalhando.Extension) = ".png" _
                        Or LCase(trabalhando.Extension) = ".bmp" _
                        Or LCase(trabalhando.Extension) = ".gif" Then

                            Dim bmp As Bitmap = Bitmap.FromFile(trabalhando.FullName)
                            numero2 = trabalhando.Length / 1024
                            s = numero2 & "KB"
                            If _Click2 = False Then
                                Exit Sub
                            End If

                            DataGridView1.Rows.Add(bmp, trabalhando.Name, s, trabalhando.FullName)

                        End If
                    Next

                Catch ex As Exception

                    MsgBox(ex.Message)

                End Try

            ElseIf File.Exists(texto) Then

                Button6.DialogResult = DialogResult.OK

                dirtx = texto

                dr = 1

                Close()

            End If
            Pic2.Visible = False
            _Click = False

        Else

            If e.KeyValue = Keys.Tab Then
                Button6.Select()
            End If

        End If


    End Sub

    Private Sub DataGridView2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView2.KeyPress

        Try

            ' The typed character is the search key, so pressing "p" selects the first row whose
            ' name starts with p or P.
            Dim controller As Integer = Me.getDataGridViewIndex(e.KeyChar.ToString)
            Dim dt = Me.DataGridView2

            ' -1 means no match. Setting CurrentCell raises SelectionChanged, which updates the
            ' preview.
            If controller <> -1 Then
                ' Setting FirstDisplayedScrollingRowIndex scrolls the found row to the top of the
                ' visible area.
                dt.CurrentCell = dt.Rows(controller).Cells(1)
                dt.FirstDisplayedScrollingRowIndex = controller
            End If


        Catch ex As Exception
            MsgBox(ex.Message & " --> " & ex.ToString)
        End Try

    End Sub

    Private Sub DataGridView1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView1.KeyPress

        Try

            Dim controller As Integer = Me.getDataGridViewIndex(e.KeyChar.ToString)
            Dim dt = Me.DataGridView1

            If controller <> -1 Then
                ' The current cell here is column 0, the image, where the local grid uses column
                ' 1, the name.
                dt.CurrentCell = dt.Rows(controller).Cells(0)
                dt.FirstDisplayedScrollingRowIndex = controller
            End If


        Catch ex As Exception
            MsgBox(ex.Message & " --> " & ex.ToString)
        End Try

    End Sub

#End Region

#Region "Pesquisa DataGridView Outro"


    ''' <summary>
    ''' Recursive search from dirfiltro. It checks that folder's files first, then runs a nested
    ''' call for each subfolder. Matching images are appended to the visible tab's grid without
    ''' clearing it, so both callers clear it first. On the local tab the filter may appear anywhere
    ''' in the name; on the cloud tab only at its start.
    ''' </summary>
    Private Sub Pesquisa(ByVal dirfiltro As String, ByVal filtro As String)

        ' Every call, nested ones included, sets _Click2 True on entry and False on exit, so the
        ' search counts as a forward action for the stop checks.
        _Click2 = True
        _Click = False

        Me.Update()

        Dim arq As FileInfo
        Dim dir, subd As DirectoryInfo

        Dim index As Integer = Me.TabControl1.SelectedIndex
        Dim filtroc As String = Nothing
        Dim s As String = ""
        Dim numero2 As Integer = 0

        dir = New DirectoryInfo(dirfiltro)


        Dim tamanho As Integer = filtro.Length

        Try

            Pic2.Visible = True
            lbpesq.Visible = True

            If index = 0 Then

                ' Enables the back button. Label1 is not changed by the search, so a back from the
                ' results climbs from the folder that was searched, or reloads the root when the
                ' search started there.
                Button8.Enabled = True
                For Each arq In dir.GetFiles

                    ' The stop check is at the top of each file, so a request made during DoEvents
                    ' takes effect on the next file of this folder.
                    If _Click2 = False Then
                        Exit Sub
                    End If

                    System.Windows.Forms.Application.DoEvents()

                    ' Contains is applied to the lowered name, so "pin" matches both "Pinho.jpg"
                    ' and "Espinho.png".
                    filtroc = LCase(arq.Name)

                    If filtroc.Contains(LCase(filtro)) Then

                        If LCase(arq.Extension) = ".jpg" _
                          Or LCase(arq.Extension) = ".jpeg" _
                          Or LCase(arq.Extension) = ".png" _
                          Or LCase(arq.Extension) = ".bmp" _
                          Or LCase(arq.Extension) = ".gif" Then

                            Dim bmp As Bitmap = Bitmap.FromFile(arq.FullName)
                            numero2 = arq.Length / 1024
                            s = numero2 & "KB"

                            DataGridView2.Rows.Add(bmp, arq.Name, s, arq.FullName)

                        End If

                    End If

                Next

                ' Subfolders are searched after this folder's files, so results appear folder by
                ' folder, depth first.
                For Each subd In dir.GetDirectories

                    System.Windows.Forms.Application.DoEvents()

                    ' The nested call clears _Click2 and hides the loading pictures when it
                    ' returns. This loop does not test the flag, and each nested call sets it
                    ' again, so the remaining subfolders are still searched.
                    Pesquisa(subd.FullName, filtro)

                Next

            ElseIf index = 1 Then

                Button1.Enabled = True
                For Each arq In dir.GetFiles

                    If _Click2 = False Then
                        Exit Sub
                    End If

                    System.Windows.Forms.Application.DoEvents()

                    ' Takes the first tamanho characters, so "pin" matches "Pinho.jpg" as a
                    ' case-insensitive prefix. A name shorter than the filter does not match.
                    filtroc = Mid(arq.Name, 1, tamanho)
                    If LCase(filtroc) = LCase(filtro) Then

                        If LCase(arq.Extension) = ".jpg" _
                         Or LCase(arq.Extension) = ".jpeg" _
                         Or LCase(arq.Extension) = ".png" _
                         Or LCase(arq.Extension) = ".bmp" _
                         Or LCase(arq.Extension) = ".gif" Then

                            Dim bmp As Bitmap = Bitmap.FromFile(arq.FullName)
                            numero2 = arq.Length / 1024
                            s = numero2 & "KB"

                            DataGridView1.Rows.Add(bmp, arq.Name, s, arq.FullName)

                        End If
                    End If

                Next

                For Each subd In dir.GetDirectories

                    System.Windows.Forms.Application.DoEvents()

                    Pesquisa(subd.FullName, filtro)

                Next

            End If

        Catch ex As Exception
            ' An error in one folder is shown and ends that call only. Its caller continues with
            ' its next subfolder, keeping the rows already found.
            MsgBox(ex.Message)
        End Try

        _Click2 = False

        Pic2.Visible = False
        lbpesq.Visible = False


    End Sub

    ''' <summary>
    ''' Search button: clears the visible tab's grid and searches from that tab's current folder,
    ''' Label1 or Label3, for TextBox1's text.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim index As Integer = Me.TabControl1.SelectedIndex

        If index = 0 Then

            LimpaGrid(DataGridView2)
            Pesquisa(Label1.Text, TextBox1.Text)

        Else

            If index = 1 Then

                LimpaGrid(DataGridView1)
                Pesquisa(Label3.Text, TextBox1.Text)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Enter in TextBox1 runs the same search as Button2. Other keys do nothing.
    ''' </summary>
    Private Sub TextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyUp

        If e.KeyValue = Keys.Enter Then

            Dim index As Integer = Me.TabControl1.SelectedIndex

            If index = 0 Then

                LimpaGrid(DataGridView2)
                Pesquisa(Label1.Text, TextBox1.Text)

            Else

                If index = 1 Then

                    LimpaGrid(DataGridView1)
                    Pesquisa(Label3.Text, TextBox1.Text)

                End If

            End If

        End If

    End Sub

#End Region


    '****
    'Importar novos modelos 2 camadas de nivel de arvore
    '****
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click

        ' ShowDialog blocks until FrmImportar is closed, so the current local folder is relisted
        ' only after that.
        Dim f As New FrmImportar
        f.ShowDialog()

        ' Relists Label1's folder, not the root, so the user stays where the import was started.
        AddListaEscolhida(Label1.Text)

    End Sub

    ''' <summary>
    ''' Same listing as AddListaLocal for any folder, except that an error ends it with its own message.
    ''' </summary>
    Sub AddListaEscolhida(ByVal caminho As String)

        Pic2.Visible = True

        ' Unlike AddListaLocal, this leaves Label1, the breadcrumb and Button8 as they are, so the
        ' current position and back path survive the relisting.
        If IO.Directory.Exists(caminho) Then

            LimpaGrid(DataGridView2)

            Try

                Dim numerot As Integer = 0
                Dim s As String = ""
                Dim t As String = ""
                Dim numero2 As Integer = 0

                '****
                'Diretórios
                '****
                Dim dirinfo = New DirectoryInfo(caminho)

                Dim pastaico = My.Resources.folder


                For Each di In dirinfo.GetDirectories

                    numerot = PegaTamanhoPasta(di.FullName) / 1024
                    s = numerot & "KB"

                    DataGridView2.Rows.Add(pastaico, di.Name, s, di.FullName)

                Next

                For Each subArq In dirinfo.GetFiles

                    If LCase(subArq.Extension) = ".jpg" _
                    Or LCase(subArq.Extension) = ".jpeg" _
                    Or LCase(subArq.Extension) = ".png" _
                    Or LCase(subArq.Extension) = ".bmp" _
                    Or LCase(subArq.Extension) = ".gif" Then

                        Dim bmp As Bitmap = Nothing

                        ' When the file is gone by the time it is checked, the row still gets
                        ' added with Nothing as its image, which LimpaGrid's OfType later skips.
                        If File.Exists(subArq.FullName) Then
                            bmp = Bitmap.FromFile(subArq.FullName)
                        End If

                        numero2 = subArq.Length / 1024
                        t = numero2 & "KB"

                        DataGridView2.Rows.Add(bmp, subArq.Name, t, subArq.FullName)

                    End If

                Next

                Pic2.Visible = False

            Catch ex As Exception

                MsgBox(ex.Message)

            End Try

        End If

        Pic2.Visible = False 'Fecha carregando

    End Sub

End Class
