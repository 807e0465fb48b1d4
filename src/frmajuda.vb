''' <summary>
''' Shows the program's help text in a RichTextBox and lets menu items jump to topics inside it.
''' When the form loads, it reads Ajuda.rtf from an AJUDA folder beside the executable into
''' rtbinstr. Every topic handler follows the same two-step search. First it puts the caret on the
''' "INTER-S - Interpretador" title, or at the top if the title is absent. Then it searches from
''' index 1 for the handler's heading text and, if that is found past index 0, moves the caret there
''' with nothing selected. The fields p and busca are scratch state that each click rewrites, so
''' they only ever reflect the most recent navigation.
''' </summary>
Public Class frmajuda
#Region "Sub-rotinas do Rich TextBox"

    Public Posicao_Anterior_Cursor = 1
    Public Ponto_inicial As Integer
    ''' <summary>
    ''' Scratch offset shared by all topic handlers. It first holds the title position and then the
    ''' Find result for the topic, which is -1 when the heading is absent. Each handler assigns it
    ''' before reading it, so nothing carries over from one click to the next.
    ''' </summary>
    Public p As Integer

    ''' <summary>
    ''' Help folder path ending in a backslash, so that a file name can be appended directly. It is
    ''' set in frmajuda_Load before any handler can run.
    ''' </summary>
    Dim RT_diretorio As String
    ''' <summary>
    ''' Heading text of the most recent topic request. Each handler assigns it just before the
    ''' search that uses it.
    ''' </summary>
    Dim busca As String

#End Region

    ''' <summary>
    ''' Every topic handler below follows this pattern: anchor the caret on the title, search for
    ''' the heading, and move there only on a hit. A miss raises no error and simply leaves the
    ''' caret on the title, so if a heading is reworded in Ajuda.rtf, only the string literal in the
    ''' matching handler needs to change.
    ''' </summary>
    Private Sub NovoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NovoToolStripMenuItem.Click
        ' Find returns -1 when the title is absent; SelectionStart does not accept a negative
        ' value, so the caret then goes to the top.
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        ' Find selects the text it matches, so the caret is placed explicitly and the next line
        ' collapses the selection. The title then becomes the fallback spot if the topic search
        ' misses.
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "Arquivo/Novo algoritmo"
        ' The topic search starts at index 1 rather than at p, so it scans almost the whole text
        ' and returns the first occurrence even if that lies before the title. Example: with the
        ' title at 0 and the heading at 1834, p becomes 1834 and the caret moves there. With the
        ' heading absent, p is -1 and the caret stays at 0.
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        ' The test p > 0 rejects -1 (not found). Since the search begins at index 1, it can never
        ' return 0 anyway.
        If p > 0 Then
            rtbinstr.SelectionStart = p
            ' This second collapse is needed because the topic Find left the heading itself
            ' selected.
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Runs once before the form is first shown, so the text is already loaded when any menu
    ''' handler searches it.
    ''' </summary>
    Private Sub frmajuda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' StartupPath has no trailing separator, hence the backslash before AJUDA as well as the
        ' one after it.
        RT_diretorio = Application.StartupPath + "\AJUDA\"
        ' LoadFile with only a path expects RTF content. A missing file or non-RTF content raises
        ' an exception that propagates out of this Load handler.
        rtbinstr.LoadFile(RT_diretorio + "Ajuda.rtf")
    End Sub

    ''' <summary>
    ''' Same navigation as the Novo handler, keyed on "Arquivo/Abrir". The search is not restricted
    ''' to whole words, so any text that starts with these characters counts, and the first such
    ''' occurrence wins.
    ''' </summary>
    Private Sub AbrirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "Arquivo/Abrir"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' A longer heading such as "Arquivo/Salvar como" would also satisfy this key if it appeared
    ''' earlier in the text, because matching is by substring.
    ''' </summary>
    Private Sub SalvarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvarToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "Arquivo/Salvar"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' RichTextBoxFinds.None does not include MatchCase, so the comparison ignores case;
    ''' "ARQUIVO/IMPRIMIR" in the file would match just as well.
    ''' </summary>
    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "Arquivo/Imprimir"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' The key "Editar/Indentar" is shorter than the menu caption, which is fine because only the
    ''' start of the heading has to match.
    ''' </summary>
    Private Sub IndentarOAlgoritmoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndentarOAlgoritmoToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "Editar/Indentar"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Trace: the title is found at 0 and the caret goes there. If "Editar/Alterar" sits at 2950, p
    ''' = 2950 and the caret moves there. If the heading is missing, p = -1, the If is skipped, and
    ''' the caret stays at 0.
    ''' </summary>
    Private Sub AlterarORecuoParaIndentaçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlterarORecuoParaIndentaçãoToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "Editar/Alterar"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' The repeated word is part of the literal, so a heading reading just "Executar" would not
    ''' match; the slash and second word have to be present too.
    ''' </summary>
    Private Sub ExecutarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExecutarToolStripMenuItem1.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "Executar/Executar"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "Diversos/Tabela". It is looked up from index 1 like the others, so its position
    ''' relative to the title does not matter.
    ''' </summary>
    Private Sub TabelaDeCoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabelaDeCoresToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "Diversos/Tabela"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' "Diversos/Plataforma" differs from the letter-spaced "P L A T A F O R M A" used by
    ''' DescriçãoToolStripMenuItem_Click, so the two menu items land on different places in the
    ''' text.
    ''' </summary>
    Private Sub PlataformaInterSExperimentalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlataformaInterSExperimentalToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "Diversos/Plataforma"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Numbering restarts in each section ("1. Atrase", "1. Funções Mate", "1. Operadores lógicos",
    ''' "1. Estado_USB", "1. Abra_Serial"). The word after the number is therefore what tells these
    ''' keys apart.
    ''' </summary>
    Private Sub mAtrase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mAtrase.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "1. Atrase"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "2. Caso". The number and period are literal characters; Find does no pattern
    ''' matching.
    ''' </summary>
    Private Sub mCaso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCaso.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "2. Caso"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "3. Chame". The single space after the period must match the file exactly, since
    ''' whitespace is compared like any other character.
    ''' </summary>
    Private Sub mChame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mChame.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "3. Chame"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Jumps to entry 5. Entry 4 of this command list, "4. CoresTexto", is handled by
    ''' mCoresTexto_Click near the end of the class.
    ''' </summary>
    Private Sub mCorfundo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCorfundo.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "5. Corfundo"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' "6. Cortexto" and "4. CoresTexto" differ in their letters as well as their numbers, so
    ''' neither key can land on the other's heading.
    ''' </summary>
    Private Sub mCortexto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCortexto.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "6. Cortexto"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' The number is what separates this key from "8. Declare Arranjo". A bare "Declare" would stop
    ''' at whichever of the two came first.
    ''' </summary>
    Private Sub mDeclare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mDeclare.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "7. Declare"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "8. Declare Arranjo". This handler shares p and busca with all the others; after a
    ''' click they hold this search's values until the next click.
    ''' </summary>
    Private Sub mDeclareArranjo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mDeclareArranjo.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "8. Declare Arranjo"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "9. Enquanto". If the heading is found, the caret moves to its first character with
    ''' nothing selected.
    ''' </summary>
    Private Sub mEnquanto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mEnquanto.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "9. Enquanto"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Two-digit numbers begin here. "10. Escreva" cannot match "11. ...Escreva" because the digits
    ''' differ, even though both contain "Escreva".
    ''' </summary>
    Private Sub mEscreva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mEscreva.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "10. Escreva"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' The three dots are literal periods in the search string and must appear exactly in the file
    ''' for this heading to be found.
    ''' </summary>
    Private Sub mEscreva1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mEscreva1.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "11. ...Escreva"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "12. Ftecla". A miss leaves the caret on the title, exactly as in the other
    ''' handlers.
    ''' </summary>
    Private Sub mFtecla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mFtecla.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "12. Ftecla"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "13. Interrompa". Substring matching means a longer heading beginning with these
    ''' characters is found too.
    ''' </summary>
    Private Sub mInterrompa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mInterrompa.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "13. Interrompa"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "14. Limpa". Like every topic key, it is matched ignoring case.
    ''' </summary>
    Private Sub mLimpa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mLimpa.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "14. Limpa"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' The number stops "15. Moldura" from landing on "16. MolduraDupla". Without it, "Moldura"
    ''' would match the start of both headings.
    ''' </summary>
    Private Sub mMoldura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mMoldura.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "15. Moldura"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "16. MolduraDupla". Because the key is longer, it cannot be satisfied by the "15.
    ''' Moldura" heading.
    ''' </summary>
    Private Sub mMolduraDupla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mMolduraDupla.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "16. MolduraDupla"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "17. Para". The comparison ignores case, so "17. PARA" would also match.
    ''' </summary>
    Private Sub mPara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mPara.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "17. Para"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "18. Pausa". The caret is first reset to the title, so the result does not depend
    ''' on where the previous click left it.
    ''' </summary>
    Private Sub mPausa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mPausa.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "18. Pausa"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "19. Posicione". p ends up as either the heading offset or -1, and the caret moves
    ''' only in the first case.
    ''' </summary>
    Private Sub mPosicione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mPosicione.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "19. Posicione"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "20. Processe". The caret moves to the heading's first character, and
    ''' SelectionLength 0 leaves no highlight.
    ''' </summary>
    Private Sub mProcesse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mProcesse.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "20. Processe"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' "21. Receba" cannot land on "4. Receba_Serial" because the digits differ, even though both
    ''' headings contain "Receba".
    ''' </summary>
    Private Sub mReceba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mReceba.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "21. Receba"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "22. Repita". A match is searched between index 1 and the end of the text.
    ''' </summary>
    Private Sub mRepita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mRepita.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "22. Repita"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "23. Rotina". It is kept apart from the "27. Sub" entry by both number and wording.
    ''' </summary>
    Private Sub mRotina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mRotina.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "23. Rotina"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Both this key and the one in mSeFimse_Click reduce to a number plus "Se", so only "24"
    ''' versus "25" separates them. Since this is a substring search, an earlier "124. Se" would
    ''' also match.
    ''' </summary>
    Private Sub mSeSenaoFimse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mSeSenaoFimse.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "24. Se"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "25. Se". Everything after "Se" in the heading is ignored, so the key only needs to
    ''' be unique up to that point.
    ''' </summary>
    Private Sub mSeFimse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mSeFimse.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "25. Se"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "26. Som". A miss leaves p at -1 and the caret on the title.
    ''' </summary>
    Private Sub mSom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mSom.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "26. Som"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "27. Sub". Only the start of the heading has to match, so any continuation after
    ''' "Sub" is irrelevant.
    ''' </summary>
    Private Sub mSubRotina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mSubRotina.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "27. Sub"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "28. Va". This is the shortest command key; its number is what keeps it unique.
    ''' </summary>
    Private Sub mVapara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mVapara.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "28. Va"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' The two slashes are compared literally as text; Find does not treat them specially.
    ''' </summary>
    Private Sub mComentario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mComentario.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "29. //"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Accented characters are compared as written. The file must contain "Funções" with the same
    ''' accents, or the search returns -1.
    ''' </summary>
    Private Sub MatemáticasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MatemáticasToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "1. Funções Mate"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "2. Funções Diversas". This shares the "2." prefix with "2. Caso", "2. Operadores
    ''' matemáticos" and others, so the words after the number keep it distinct.
    ''' </summary>
    Private Sub DiversasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiversasToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "2. Funções Diversas"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' A letter-spaced heading. The key has single spaces between letters and three between the
    ''' words, and any change in that spacing in the file makes the search miss.
    ''' </summary>
    Private Sub ComandosGráficosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComandosGráficosToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "C O M A N D O S   G R Á F I C O S"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "1. Operadores lógicos", which includes an accented character that must match the
    ''' file exactly.
    ''' </summary>
    Private Sub LógicosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LógicosToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "1. Operadores lógicos"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "2. Operadores matemáticos". The shared word "Operadores" does not cause confusion
    ''' because the number and the following word both differ from the neighbouring keys.
    ''' </summary>
    Private Sub MatemáticosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MatemáticosToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "2. Operadores matemáticos"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "3. Operadores relacionais". As with every topic, the first occurrence from index 1
    ''' onward is the one used.
    ''' </summary>
    Private Sub RelacionaisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RelacionaisToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "3. Operadores relacionais"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' The key uses the singular "Operador de caractere", so a heading written with "Operadores"
    ''' would not match it.
    ''' </summary>
    Private Sub CaractereToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaractereToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "4. Operador de caractere"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Letter-spaced like the graphics heading, with an accented Á. The comparison ignores case but
    ''' not spacing or accents.
    ''' </summary>
    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "V A R I Á V E I S"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' The letter-spaced form is what separates this target from "Diversos/Plataforma" used by
    ''' PlataformaInterSExperimentalToolStripMenuItem_Click.
    ''' </summary>
    Private Sub DescriçãoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescriçãoToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "P L A T A F O R M A"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' The underscore is part of the key, so a heading written as "Estado USB" would not be found.
    ''' </summary>
    Private Sub EstadoUSBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstadoUSBToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "1. Estado_USB"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "2. Mostra_Placa". The underscore is matched literally.
    ''' </summary>
    Private Sub MostraPlacaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MostraPlacaToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "2. Mostra_Placa"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' "Liga_Saída" also occurs inside "Desliga_Saída". The leading "5. " is what keeps this key
    ''' off that heading.
    ''' </summary>
    Private Sub LigaSaídaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LigaSaídaToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "5. Liga_Saída"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "6. Desliga_Saída". It contains the other key's text but is longer, so the two
    ''' cannot be confused.
    ''' </summary>
    Private Sub DesligaSaídaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesligaSaídaToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "6. Desliga_Saída"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "7. Servo". Any text after "Servo" in the heading does not affect the match.
    ''' </summary>
    Private Sub ServoMotornToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServoMotornToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "7. Servo"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "8. Analógica". The accented ó must match the file exactly.
    ''' </summary>
    Private Sub AnalógicaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalógicaToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "8. Analógica"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "9. Digital". This is a substring search, so "9. Digital" inside "19. Digital..."
    ''' would also count if that came first.
    ''' </summary>
    Private Sub DigitalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DigitalToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "9. Digital"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "10. P_Saídas". Both the underscore and the accent are literal.
    ''' </summary>
    Private Sub PSaídasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PSaídasToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "10. P_Saídas"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' A letter-spaced lowercase heading. Case is ignored, but the cedilla, tilde and single spaces
    ''' must all match.
    ''' </summary>
    Private Sub DescriçãoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescriçãoToolStripMenuItem1.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "C o m u n i c a ç ã o"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "1. Abra_Serial". It jumps to the first serial entry.
    ''' </summary>
    Private Sub AbraSerialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbraSerialToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "1. Abra_Serial"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "2. Feche_Serial". A miss leaves the caret on the title.
    ''' </summary>
    Private Sub FecheSerialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FecheSerialToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "2. Feche_Serial"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "3. Envie_Serial". p holds the heading offset after a hit.
    ''' </summary>
    Private Sub EnvieSerialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnvieSerialToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "3. Envie_Serial"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "4. Receba_Serial". It is kept apart from "21. Receba" by the number and by the
    ''' suffix.
    ''' </summary>
    Private Sub RecebaSerialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecebaSerialToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "4. Receba_Serial"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "3. Ative". It shares "Ative" with "4. Desative", and the leading number is what
    ''' prevents the overlap.
    ''' </summary>
    Private Sub AtiveDigitaisAnalógicasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AtiveDigitaisAnalógicasToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "3. Ative"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Keyed on "4. Desative". The search begins at index 1 like every other handler's.
    ''' </summary>
    Private Sub DesativeDigitaisAnalógicasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesativeDigitaisAnalógicasToolStripMenuItem.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "4. Desative"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' This is entry 4 of the command list that runs from "1. Atrase" through "29. //". It is
    ''' searched in the same way as the others.
    ''' </summary>
    Private Sub mCoresTexto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCoresTexto.Click
        p = Math.Max(rtbinstr.Find("INTER-S - Interpretador", 0, rtbinstr.TextLength, RichTextBoxFinds.None), 0)
        rtbinstr.SelectionStart = p
        rtbinstr.SelectionLength = 0
        busca = "4. CoresTexto"
        p = rtbinstr.Find(busca, 1, rtbinstr.TextLength, RichTextBoxFinds.None)
        If p > 0 Then
            rtbinstr.SelectionStart = p
            rtbinstr.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' No work happens here: clicking this top-level item just opens its dropdown, and the topic
    ''' jumps are made by the sub-item handlers.
    ''' </summary>
    Private Sub ArquivoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArquivoToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' ItemClicked fires for the strip's top-level items. Nothing is done with it, so all
    ''' navigation stays in the individual Click handlers.
    ''' </summary>
    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' No cleanup runs on close. p and busca need none because every handler reassigns them before
    ''' using them.
    ''' </summary>
    Private Sub frmajuda_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    End Sub
End Class
