Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's own forms as a user would: the editor's handlers, then the run window's
''' click, keys and timers. Private handlers and fields are reached by name.
''' </summary>
Module Programa
    Const TODOS As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>The editor, shown (and so loaded) as at the program's start.</summary>
    Function Editor() As FrmINTERS
        If Not Inter_S_3_0.My.MyProject.Forms.FrmINTERS.Visible Then Inter_S_3_0.My.MyProject.Forms.FrmINTERS.Show()
        Return Inter_S_3_0.My.MyProject.Forms.FrmINTERS
    End Function

    Function Tela() As FrmTela1
        Return Inter_S_3_0.My.MyProject.Forms.FrmTela1
    End Function

    Function Chama(alvo As Object, nome As String, ParamArray args() As Object) As Object
        Return alvo.GetType().GetMethod(nome, TODOS).Invoke(alvo, args)
    End Function

    ''' <summary>An event handler of the form, called with the form as sender.</summary>
    Sub Evento(alvo As Object, nome As String)
        Chama(alvo, nome, alvo, EventArgs.Empty)
    End Sub

    Function Campo(alvo As Object, nome As String) As Object
        Return alvo.GetType().GetField(nome, TODOS).GetValue(alvo)
    End Function

    ''' <summary>Executar on the algorithm, then the click on "Clique aqui para iniciar".</summary>
    Function Executa(algoritmo As String) As FrmTela1
        Inter_S_3_0.My.MyProject.Forms.FrmTela1 = Nothing
        Editor().pcterro.Visible = False
        Editor().txtalg.Text = algoritmo
        Evento(Editor(), "mnExecutar_Click")
        Dim executada = Tela()
        Evento(executada, "image1_Click")
        Return executada
    End Function

    ''' <summary>Types the text in the run window and, when pedido, Enter.</summary>
    Sub Digita(texto As String, Optional enter As Boolean = True)
        If enter Then texto &= Chr(13)
        For Each c As Char In texto
            Chama(Tela(), "FrmTela1_KeyPress", Tela(), New KeyPressEventArgs(c))
        Next
    End Sub

    ''' <summary>The value of a declared variable of the running program.</summary>
    Function Variavel(nome As String) As Object
        Dim nomes As Object() = Campo(Tela(), "NOME_NUM")
        For x = 1 To nomes.Length - 1
            If nomes(x) = nome Then Return CType(Campo(Tela(), "VALOR_NUM"), Object())(x)
        Next
        nomes = Campo(Tela(), "NOME_CHAR")
        For x = 1 To nomes.Length - 1
            If nomes(x) = nome Then Return CType(Campo(Tela(), "VALOR_CHAR"), Object())(x)
        Next
        Return Nothing
    End Function

    ''' <summary>Whether anything other than the background was drawn in that text cell.</summary>
    Function Escrito(linha As Integer, coluna As Integer) As Boolean
        Dim imagem As Bitmap = Tela().pctTela.Image
        Dim fundo As Integer = imagem.GetPixel(imagem.Width - 1, imagem.Height - 1).ToArgb()
        For x = coluna * 10 To coluna * 10 + 9
            For y = linha * 17 To linha * 17 + 16
                If imagem.GetPixel(x, y).ToArgb() <> fundo Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>The editor's error panel: "linha|mensagem|comando", or "" when no error was shown.</summary>
    Function Erro() As String
        If Not Editor().pcterro.Visible Then Return ""
        Return Trim(Mid(Editor().lbl1.Text, 7)) & "|" & Mid(Editor().lbl2.Text, 8) & "|" & Editor().lbl3.Text
    End Function

    Function Terminou() As Boolean
        Return Tela().pctfim.Visible
    End Function
End Module
