Module Module1
    Public NLB1 As String ''texturas nomes     ' lista ListBox
    Public NLB2 As String ''texturas nomes
    Public NLB3 As String ''texturas nomes
    Public NLB4 As String ''texturas nomes

    Public LLB1 As String ''link para disco ou nuvem     'Link imagem
    Public LLB2 As String ''link para disco ou nuvem
    Public LLB3 As String ''link para disco ou nuvem
    Public LLB4 As String ''link para disco ou nuvem

    Public d1 As Integer
    Public d2 As Integer
    Public d3 As Integer

    Public filedwg As String
    Public filejpg As String

    Public tfiledwg As Integer
    Public tfilejpg As Integer

    ''' <summary>
    ''' These are read once when the module first loads. The cloud paths sit under the user profile,
    ''' while Disco sits at the root of the home drive.
    ''' </summary>
    Public Nuvem As String = Environ("HOMEDRIVE") & Environ("HOMEPATH") & "\ownCloud\CyneVexacessorios\Texturas"
    Public Disco As String = Environ("HOMEDRIVE") & "\CyneVextexturas" ' C:\usuarios  caminho
    Public NuvemB As String = Environ("HOMEDRIVE") & Environ("HOMEPATH") & "\ownCloud\"
    Public IcoNuvem As String = Environ("HOMEDRIVE") & Environ("HOMEPATH") & "\Links\"

    ''' <summary>
    ''' This nests a folder of the same name, e.g. C:\CyneVextexturas\CyneVextexturas when
    ''' HOMEDRIVE is C:.
    ''' </summary>
    Public DirTex As String = Disco & "\CyneVextexturas"

    Public Diretorio As String = My.Application.Info.DirectoryPath

    Sub Main()
        Dim f As New FrmTex
        f.ShowDialog()
        If f.dr = 1 Then Console.WriteLine(f.dirtx)
    End Sub

End Module
