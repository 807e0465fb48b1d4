Partial Public Class FrmTela1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leading and trailing spaces let the lookup search for " " &amp; COMANDO9 &amp; " ", so only
    ''' whole names match. "SAIDA" alone finds nothing, even though it appears inside "LIGA_SAIDA".
    ''' Accented and unaccented spellings are both listed.
    ''' </summary>
    Const LISTA_GRAFICOS As String = " ESCALA HABILITAGRADE DESABILITAGRADE TAMANHOPONTO PONTO LINHA CIRCULO CÍRCULO ELIPSE RETANGULO RETÂNGULO "
    ''' <summary>
    ''' Built the same space-delimited way as LISTA_GRAFICOS; a command found here goes to
    ''' ARD_FUNCOES.
    ''' </summary>
    Const LISTA_PLACA As String = " ATRASE SOM MOSTRA_PLACA LIGA_SAIDA LIGA_SAÍDA DESLIGA_SAIDA DESLIGA_SAÍDA P_SAIDAS P_SAÍDAS SERVO_MOTOR_1 SERVO_MOTOR_2 SERVO_MOTOR_3 SERVO_MOTOR_4 LSERVO_MOTOR_1 LSERVO_MOTOR_2 LSERVO_MOTOR_3 LSERVO_MOTOR_4 ABRA_SERIAL ENVIE_SERIAL RECEBA_SERIAL FECHE_SERIAL "

    ''' <summary>
    ''' The interpreter. With executando False it starts a run: Preparacao builds M() and the block
    ''' tables, and the run goes on from the line after the first ROTINA. With executando True it
    ''' goes on after a wait (RECEBA, PAUSA, FTECLA, VAPARA). It runs one line of M() after another
    ''' on the field i and returns, with RETORNA True, whenever the program must wait or has ended.
    ''' </summary>
    Sub executa()
        Dim X As Integer
        If Not executando Then
            ' Preparacao reports its failures by setting errou, so the run stops before any line
            ' executes.
            Preparacao()
            If errou Then Exit Sub
            ' The added space lets a bare "ROTINA" line match while "ROTINAS" does not.
            For X = 1 To LINHA
                If (UCase(Trim(M(X))) & " ").StartsWith("ROTINA ") Then Exit For
            Next
            If X > LINHA Then A = errado(3, "", 1) : Exit Sub
            ' i points at the ROTINA line itself because the main loop adds 1 before reading, so
            ' the first statement run is the one after it.
            i = X
            ' A FIMROTINA must come after the ROTINA line; without one the run stops with error 31
            ' at the ROTINA line.
            For X = i + 1 To LINHA
                If UCase(Trim(M(X))).StartsWith("FIMROTINA") Then Exit For
            Next
            If X > LINHA Then A = errado(31, "", i) : Exit Sub
            LINHA9 = 1
            COLUNA9 = 1
            COLUNATUAL = 1
        ElseIf flag_timer Then
            ' X = FTECLA: the last key pressed, or 0 / "" when none was.
            If rec.tipovar = 1 Then Guarda_Recebido(teclaf) Else Guarda_Recebido(teclaf_char)
            ' Clearing the key state here means the next FTECLA starts with no key pressed.
            tecla = 0
            teclaf = 0
            teclaf_char = ""
            flag_timer = False
            ftecla = False
            rec.ativado = False
            rec.tipovar = 0
            ' The loop below adds 1, so the run goes on at the line after INICIO9.
            i = INICIO9
        ElseIf pausa Then
            ' i still points at the PAUSA line, so clearing the flag is enough to resume with the
            ' next line.
            pausa = False
        ElseIf flag_vapara Then
            ' i was set to the label line by VAPARA, so the next line run is the one after the
            ' label.
            flag_vapara = False
        ElseIf rec.tipovar > 0 Then
            ' RECEBA: the line typed goes into the variable that rec names.
            If rec.tipovar = 1 Then Guarda_Recebido(Xdec(rec.valor)) Else Guarda_Recebido(rec.valor)
            ' Resetting tipovar stops the same input from being stored again on a later re-entry.
            rec.tipovar = 0
            ' COLUNATUAL moved while the user typed, and the next ESCREVA continues from there.
            COLUNA9 = COLUNATUAL
        End If
        Do
            i = i + 1
            ' Running past the last line means no FIMROTINA was reached, which is the same error
            ' 31 as a missing one.
            If i > LINHA Then A = errado(31, "", LINHA) : Exit Sub
            ' Comments are stripped before the statement is parsed, so "//" never reaches a
            ' command.
            If Executa_Comando(Tira_Comentario(Trim(M(i)))) Then Exit Sub
        Loop
    End Sub

    ''' <summary>Stores a value read from the keyboard in the variable (or array element) that rec names.</summary>
    Private Sub Guarda_Recebido(ByVal valor As Object)
        If rec.tipovar = 1 Then
            ' rec.arranjo selects an array element, indexed as (variable, element); 0 means a
            ' plain variable.
            If rec.arranjo > 0 Then VALOR_ARRANJO_NUM(rec.indvar, rec.arranjo) = valor Else VALOR_NUM(rec.indvar) = valor
        Else
            If rec.arranjo > 0 Then VALOR_ARRANJO_CHAR(rec.indvar, rec.arranjo) = valor Else VALOR_CHAR(rec.indvar) = valor
        End If
    End Sub

    ''' <summary>Drops the text from "//" outside quotes to the end of the line.</summary>
    Private Function Tira_Comentario(ByVal texto As String) As String
        Dim X As Integer = InStr_Fora_Aspas(texto, "//")
        ' InStr is 1-based, so X - 1 keeps exactly the text before "//". "X = 2 // dobra" gives "X
        ' = 2".
        If X > 0 Then Return Trim(Strings.Left(texto, X - 1))
        Return texto
    End Function

    ''' <summary>
    ''' Runs one statement on line i. Returns True when executa must return: the program waits, has
    ''' ended, or errado has run.
    ''' </summary>
    Private Function Executa_Comando(ByVal ORIGINAL As String) As Boolean
        ' Any runtime error in a statement lands at ERRO_EXECUCAO and becomes error 69 on line i,
        ' ending the run.
        On Error GoTo ERRO_EXECUCAO
        Dim ARGS As List(Of String)
        Dim X, Y As Integer
        ' Keywords are matched against TEXTO. ORIGINAL is kept for the parts that must stay as
        ' written: SEJA, CASONAO and CHAME.
        Dim TEXTO As String = FuCase(ORIGINAL)
        ' A blank line, or one that held only a comment, does nothing.
        If TEXTO = "" Then Return False
        ' The split happens at the first space: "ESCREVA 1, 2, X" gives COMANDO9 "ESCREVA" and
        ' EXPR9 "1, 2, X". "X=5" has no space, so it reaches Case Else whole.
        P9 = InStr(1, TEXTO, " ")
        If P9 = 0 Then
            ' A rotulo ("INICIO:") does nothing.
            If Strings.Right(TEXTO, 1) = ":" Then Return False
            COMANDO9 = TEXTO
            EXPR9 = ""
        Else
            COMANDO9 = Strings.Left(TEXTO, P9 - 1)
            EXPR9 = Trim(Mid(TEXTO, P9 + 1))
        End If
        yCalc = True

        Select Case COMANDO9
            ' These markers do nothing when reached. REPITA needs no action because ATEQUE jumps
            ' back to the REPITA line, and the loop then steps into the body.
            Case "ROTINA", "FIMSE", "REPITA"
            Case "FIMROTINA", "INTERROMPA"
                pctfim.Visible = True
                ' RETORNA True tells Label1_Click not to call SAIDA itself.
                RETORNA = True
                executando = False
                Return True
            Case "DECLARE"
                If Strings.Left(EXPR9, 8) = "ARRANJO " Then
                    A = Declare_Arranjo()
                Else
                    Declara_Variaveis()
                End If
            Case "ESCREVA", "...ESCREVA"
                ARGS = Separa_Argumentos(EXPR9)
                If COMANDO9 = "ESCREVA" Then
                    ' ESCREVA needs a non-empty row and column before any text; a missing one is
                    ' error 23.
                    If ARGS.Count < 2 OrElse ARGS(0) = "" OrElse ARGS(1) = "" Then A = errado(23, "", i) : Return True
                    LINHA9 = Valor_Numerico(ARGS(0))
                    ' The errou check keeps the column from being evaluated once the row has
                    ' already failed.
                    If Not errou Then COLUNA9 = Valor_Numerico(ARGS(1))
                    ' After the row and column are removed, only the items to write are left in
                    ' ARGS.
                    ARGS.RemoveRange(0, 2)
                Else
                    ' ...ESCREVA has no position arguments and continues on the same row where the
                    ' last write ended.
                    COLUNA9 = COLUNATUAL
                End If
                For Each ITEM As String In ARGS
                    ' Checking errou before each item stops at the first bad item; items before it
                    ' stay written.
                    If errou Then Exit For
                    Dim ESCRITO As String = Valor_Texto(ITEM)
                    If errou Then Exit For
                    A = escreva(LINHA9, COLUNA9, ESCRITO, COR_DEFINIDA)
                    ' Len(ESCRITO) is measured before escreva rewrites the text. For ".5", escreva
                    ' adds 1 for the inserted zero and this line adds 2, so the column advances 3,
                    ' matching "0.5".
                    COLUNA9 = COLUNA9 + Len(ESCRITO)
                Next
                COLUNATUAL = COLUNA9
            Case "POSICIONE"
                ARGS = Separa_Argumentos(EXPR9)
                If ARGS.Count < 2 OrElse ARGS(0) = "" OrElse ARGS(1) = "" Then A = errado(23, "", i) : Return True
                LINHA9 = Valor_Numerico(ARGS(0))
                If Not errou Then COLUNA9 = Valor_Numerico(ARGS(1))
                COLUNATUAL = COLUNA9
            Case "RECEBA"
                A = localiza_variavel(EXPR9)
                ' localiza_variavel leaves XTIPOVAR 0 for an unknown name; otherwise it also fills
                ' XINDVAR and XINDARRANJO, which rec keeps until executa stores the typed value.
                If XTIPOVAR = 0 Then A = errado(32, EXPR9, i) : Return True
                rec.ativado = True
                rec.valor = ""
                rec.tipovar = XTIPOVAR
                rec.indvar = XINDVAR
                rec.arranjo = XINDARRANJO
                colunainicial = COLUNA9
                COLUNATUAL = COLUNA9
                xcolatual = 0
                ' The "_" marks where typing will appear.
                Escreva_Tela("_", LINHA9, COLUNATUAL, COR_DEFINIDA)
                ' The run suspends until executa is entered again and its rec.tipovar branch
                ' stores the input.
                RETORNA = True
                Return True
            Case "PAUSA"
                pausa = True
                RETORNA = True
                Return True
            Case "LIMPA"
                Limpa_Tela()
                LINHA9 = 1
                COLUNA9 = 1
                COLUNATUAL = 1
            Case "CORTEXTO"
                COR_DEFINIDA = Cor_Nomeada(EXPR9)
            Case "CORFUNDO"
                FUNDO_DEFINIDO = Cor_Nomeada(EXPR9)
                ' The letter background follows the screen background, so text written afterwards
                ' blends with it.
                FUNDO_LETRA_DEFINIDO = FUNDO_DEFINIDO
            Case "CORESTEXTO"
                ARGS = Separa_Argumentos(EXPR9)
                If ARGS.Count < 2 Then A = errado(25, "", i) : Return True
                ' Both colours are computed into X and Y first, so neither setting changes unless
                ' both names are valid.
                X = Cor_Nomeada(ARGS(0))
                If Not errou Then Y = Cor_Nomeada(ARGS(1))
                If errou Then Return True
                COR_DEFINIDA = X
                FUNDO_LETRA_DEFINIDO = Y
            Case "CORPONTO"
                corgraf = Cor_Nomeada(EXPR9)
            Case "MOLDURA", "MOLDURADUPLA"
                ARGS = Separa_Argumentos(EXPR9)
                ' The four coordinates must all be present and non-empty; the fifth argument, the
                ' colour, is optional and defaults to FUNDO_DEFINIDO.
                If ARGS.Count < 4 OrElse ARGS.GetRange(0, 4).Contains("") Then A = errado(25, "", i) : Return True
                Dim BORDA(3) As Integer
                For X = 0 To 3
                    If Not errou Then BORDA(X) = Valor_Numerico(ARGS(X))
                Next
                Y = FUNDO_DEFINIDO
                If ARGS.Count > 4 And Not errou Then Y = Cor_Nomeada(ARGS(4))
                ' Each pair is handed to Fmoldura in swapped order: BORDA(1) before BORDA(0), and
                ' BORDA(3) before BORDA(2).
                If Not errou Then Fmoldura(BORDA(1), BORDA(0), BORDA(3), BORDA(2), Y)
            Case "GRAF_POSICIONE"
                ARGS = Separa_Argumentos(EXPR9)
                If ARGS.Count < 2 OrElse ARGS(0) = "" OrElse ARGS(1) = "" Then A = errado(75, "", i) : Return True
                Graf_X = Valor_Numerico(ARGS(0))
                If Not errou Then Graf_Y = Valor_Numerico(ARGS(1))
            Case "GRAF_ESCREVA"
                ' All items are joined and drawn in one call at Graf_X, Graf_Y; there are no
                ' position arguments.
                Dim ESCRITO As String = ""
                For Each ITEM As String In Separa_Argumentos(EXPR9)
                    If Not errou Then ESCRITO = ESCRITO & Valor_Texto(ITEM)
                Next
                If Not errou Then A = Graf_escreva(Graf_X, Graf_Y, ESCRITO, COR_DEFINIDA)
            Case "ATIVE", "DESATIVE"
                If EXPR9 = "DIGITAIS" Then
                    ' The comparison yields True for ATIVE and False for DESATIVE, so one line
                    ' serves both.
                    Timer_Digital.Enabled = (COMANDO9 = "ATIVE")
                ElseIf EXPR9 = "ANALOGICAS" Or EXPR9 = "ANALÓGICAS" Then
                    Timer_analog.Enabled = (COMANDO9 = "ATIVE")
                Else
                    A = errado(26, "", i)
                End If
            Case "SE"
                A = SE()
            Case "SENAO", "SENÃO"
                ' The true branch has ended: the run goes on after its FIMSE.
                X = Na_Tabela(N_SENAO, INDSE)
                ' When the line is not in N_SENAO, X is INDSE + 1 and nothing jumps, so the SENAO
                ' body runs.
                If X <= INDSE Then i = N_FIMSE(X)
            Case "ENQUANTO"
                P9 = Posicao_Faca(EXPR9)
                ' The text after FACA must be empty. For "X < 3 FACA" (length 10), P9 is 6 and 6 +
                ' 5 = 11 > 10, which passes. Adding " Y" makes the length 12, and 11 <= 12 is
                ' error 36.
                If P9 = 0 Or P9 + 5 <= Len(EXPR9) Then A = errado(36, "", i) : Return True
                X = Na_Tabela(N_ENQ, INDENQ)
                ' A false condition jumps to FIMENQUANTO, and the loop's increment continues past
                ' it.
                If Not Condicao(Strings.Left(EXPR9, P9 - 1)) And Not errou Then i = N_FIMENQ(X)
            Case "FIMENQUANTO"
                X = Na_Tabela(N_FIMENQ, INDENQ)
                If X > INDENQ Then A = errado(38, "", i) : Return True
                ' Jumping to one line before ENQUANTO makes the increment re-run the ENQUANTO
                ' line, and its test decides whether to go round again.
                i = N_ENQ(X) - 1
            Case "ATEQUE", "ATÉQUE"
                X = Na_Tabela(N_FIMREP, INDREP)
                If X > INDREP Then A = errado(41, "", i) : Return True
                ' A false condition sends i back to REPITA, so the body repeats until the
                ' condition holds.
                If Not Condicao(EXPR9) And Not errou Then i = N_REP(X)
            Case "PARA"
                Para()
            Case "FIMPARA"
                X = Na_Tabela(N_FIMPARA, INDPARA)
                If X > INDPARA Then A = errado(45, "", i) : Return True
                ' Like FIMENQUANTO, this re-runs the PARA line, which now takes its step branch.
                i = N_PARA(X) - 1
            Case "CASO"
                ' Only one CASO can be open at a time; a second before FIMCASO is error 47.
                If ATIV_CASO Then A = errado(47, "", i) : Return True
                For X = i + 1 To LINHA
                    If UCase(Trim(M(X))).StartsWith("FIMCASO") Then Exit For
                Next
                If X > LINHA Then A = errado(50, "", i) : Return True
                A = localiza_variavel(EXPR9)
                TIPO_CASO = XTIPOVAR
                If TIPO_CASO = 0 Then A = errado(32, EXPR9, i) : Return True
                ' localiza_variavel leaves a numeric value in yVal. Text is trimmed and
                ' upper-cased so SEJA comparisons ignore case and padding.
                If TIPO_CASO = 1 Then NUM_CASO = yVal Else CAR_CASO = UCase(Trim(Valor_Texto(EXPR9)))
                LINHA_FIMCASO = X
                ATIV_CASO = True
                CASO_REALIZADO = False
            Case "SEJA"
                If Not ATIV_CASO Then A = errado(48, "", i) : Return True
                P9 = Posicao_Faca(EXPR9)
                If P9 = 0 Then A = errado(49, "", i) : Return True
                ' Once a SEJA has matched, later SEJA and CASONAO lines are skipped.
                If CASO_REALIZADO Then Return False
                ' This locates the command after FACA inside ORIGINAL, so its case is preserved.
                ' For "SEJA 2 FACA LIMPA": 17 - 12 + 2 + 5 = 12, and Mid from 12 gives " LIMPA",
                ' which trims to "LIMPA".
                COMANDO_SEJA = Trim(Mid(ORIGINAL, Len(ORIGINAL) - Len(EXPR9) + P9 + 5))
                If TIPO_CASO = 1 Then
                    CASO_AREALIZAR = (Valor_Numerico(Strings.Left(EXPR9, P9 - 1)) = NUM_CASO)
                Else
                    CASO_AREALIZAR = (UCase(Trim(Valor_Texto(Strings.Left(EXPR9, P9 - 1)))) = CAR_CASO)
                End If
                If errou Then Return True
                If CASO_AREALIZAR Then
                    CASO_REALIZADO = True
                    ' The chosen command runs recursively, and its result passes through, so a
                    ' waiting command still suspends the run.
                    Return Executa_Comando(COMANDO_SEJA)
                End If
            Case "CASONAO", "CASONÃO"
                If Not ATIV_CASO Then A = errado(48, "", i) : Return True
                If CASO_REALIZADO Then Return False
                CASO_REALIZADO = True
                COMANDO_SEJA = Trim(Mid(ORIGINAL, Len(ORIGINAL) - Len(EXPR9) + 1))
                ' An optional FACA is dropped. "FACA LIMPA" becomes Mid from 5, " LIMPA", trimmed
                ' to "LIMPA".
                If Strings.Left(EXPR9, 5) = "FACA " Or Strings.Left(EXPR9, 5) = "FAÇA " Then COMANDO_SEJA = Trim(Mid(COMANDO_SEJA, 5))
                Return Executa_Comando(COMANDO_SEJA)
            Case "FIMCASO"
                ATIV_CASO = False
            Case "VAPARA"
                For X = 1 To LINHA
                    ' A label matches only as the whole line "NAME:", upper-cased and with
                    ' comments removed.
                    If UCase(Tira_Comentario(Trim(M(X)))) = EXPR9 & ":" Then Exit For
                Next
                If X > LINHA Then A = errado(21, "", i) : Return True
                i = X
                Chkvapara_Click()
                Timer_vapara.Enabled = True
                RETORNA = True
                Return True
            Case "SUBROTINA"
                ' Reached in the normal flow: the body runs only through PROCESSE.
                For X = i + 1 To LINHA
                    ' When no FIMSUBROTINA follows, i is unchanged and the body runs as ordinary
                    ' lines.
                    If UCase(Trim(M(X))).StartsWith("FIMSUBROTINA") Then i = X : Exit For
                Next
            Case "PROCESSE"
                ' ATIV_SUB allows one active call, so PROCESSE inside a subroutine is error 65 and
                ' there is no nesting or recursion.
                If ATIV_SUB Then A = errado(65, "", i) : Return True
                For X = 1 To LINHA
                    If FuCase(Trim(M(X))) = "SUBROTINA " & EXPR9 Then Exit For
                Next
                If X > LINHA Then A = errado(64, EXPR9, i) : Return True
                CHAMADA_SUB = i
                ATIV_SUB = True
                ' i is set to the SUBROTINA line, and the increment starts the body.
                i = X
            Case "FIMSUBROTINA"
                If Not ATIV_SUB Then A = errado(67, "", i) : Return True
                ATIV_SUB = False
                ' Returning to the PROCESSE line lets the increment continue after it.
                i = CHAMADA_SUB
            Case "CHAME"
                ' The file name is taken as written, not upper-cased.
                EXPR9 = Trim(Mid(ORIGINAL, Len(COMANDO9) + 1))
                A = chame()
                If errou Then Return True
                ' With executando False, the nested executa starts a fresh run through Preparacao.
                ' The outer call returns True because the nested run has taken over.
                executando = False
                executa()
                Return True
            Case Else
                ' The dispatch order is graphics list, board list, assignment, then error 26. "X =
                ' 5" arrives here with COMANDO9 "X".
                If InStr(1, LISTA_GRAFICOS, " " & COMANDO9 & " ") > 0 Then
                    A = comandos_graficos()
                ElseIf InStr(1, LISTA_PLACA, " " & COMANDO9 & " ") > 0 Then
                    A = ARD_FUNCOES()
                ElseIf InStr(1, TEXTO, "=") > 0 Then
                    ' An assignment hands the whole statement to atribui.
                    COMANDO9 = TEXTO
                    A = atribui()
                    ' atribui may start an FTECLA wait through flag_timer, which has to suspend
                    ' the run like RECEBA does.
                    If flag_timer Then Return True
                Else
                    A = errado(26, "", i)
                End If
        End Select
        ' Any error reported during the statement makes executa stop.
        Return errou
ERRO_EXECUCAO:
        A = errado(69, "", i)
        Return True
    End Function

    ''' <summary>DECLARE a, b, c TIPO: numeric names in NOME_NUM / VALOR_NUM, text ones in NOME_CHAR / VALOR_CHAR.</summary>
    Private Sub Declara_Variaveis()
        If EXPR9 = "" Then A = errado(5, "", i) : Exit Sub
        ' The type is the last word. For "A, B NUMERICO", P is 5, TIPO is "NUMERICO" and NOMES is
        ' "A, B". Math.Max keeps the Left length from going negative when there is no space.
        Dim P As Integer = InStrRev(EXPR9, " ")
        Dim TIPO As String = Mid(EXPR9, P + 1)
        Dim NOMES As String = Trim(Strings.Left(EXPR9, Math.Max(P - 1, 0)))
        ' Accepting É lets NUMÉRICO and NUMÉRICA match too.
        Select Case Replace(TIPO, "É", "E")
            Case "NUMERICO", "NUMERICA", "NUMERICOS", "NUMERICAS"
                TIPO9 = 1
            Case "CARACTERE", "CARACTER", "CARACTERES"
                TIPO9 = 2
            Case Else
                A = errado(6, "", i)
                Exit Sub
        End Select
        ' A type with no names is error 7, checked only after the type word is accepted.
        If NOMES = "" Then A = errado(7, "", i) : Exit Sub
        For Each NOME As String In Split(NOMES, ",")
            NOME = Trim(NOME)
            If NOME = "" Then A = errado(9, "", i) : Exit Sub
            If Not verifica_var(NOME) Then A = errado(8, NOME, i) : Exit Sub
            If TIPO9 = 1 Then
                ' Numeric names are capped at 60 and text names at 30. Names earlier in the same
                ' list are already added when the cap is hit.
                If QTDE_NUM >= 60 Then A = errado(54, "", i) : Exit Sub
                QTDE_NUM = QTDE_NUM + 1
                NOME_NUM(QTDE_NUM) = NOME
                VALOR_NUM(QTDE_NUM) = 0
            Else
                If QTDE_CHAR >= 30 Then A = errado(54, "", i) : Exit Sub
                QTDE_CHAR = QTDE_CHAR + 1
                NOME_CHAR(QTDE_CHAR) = NOME
                VALOR_CHAR(QTDE_CHAR) = ""
            End If
        Next
    End Sub

    ''' <summary>
    ''' PARA v = inicio ATE fim [PASSO p] FACA. The first time the line is reached v takes inicio;
    ''' coming back from FIMPARA v grows by p. The body runs while v has not passed fim.
    ''' </summary>
    Private Sub Para()
        ' X is this PARA line's slot in the block tables, and ATIV_PARA(X) tells a first arrival
        ' from a return through FIMPARA.
        Dim X As Integer = Na_Tabela(N_PARA, INDPARA)
        Dim PI As Integer = InStr(1, EXPR9, "=")
        Dim PA As Integer = InStr(1, EXPR9, " ATE ")
        If PA = 0 Then PA = InStr(1, EXPR9, " ATÉ ")
        Dim PF As Integer = Posicao_Faca(EXPR9)
        ' The parts must appear in the order "=", ATE, FACA, with nothing after FACA; otherwise
        ' error 44.
        If PI = 0 Or PA < PI Or PF < PA Or PF + 5 <= Len(EXPR9) Then A = errado(44, "", i) : Exit Sub
        A = localiza_variavel(Trim(Strings.Left(EXPR9, PI - 1)))
        ' The loop variable must be a plain numeric variable, not text or an array element.
        If XTIPOVAR <> 1 Or XINDARRANJO > 0 Then A = errado(44, "", i) : Exit Sub
        Dim VARIAVEL As Integer = XINDVAR
        ' For "I = 1 ATE 10 PASSO 2 FACA": PI = 3, PA = 6, PF = 21, so FIM = Mid(11, 10) = "10
        ' PASSO 2". That splits into step "2" and limit "10", and the start is Mid(4, 2) = " 1".
        Dim FIM As String = Mid(EXPR9, PA + 5, PF - PA - 5)
        PARA_PASSO = 1
        P9 = InStr(1, FIM, " PASSO ")
        If P9 > 0 Then
            PARA_PASSO = Valor_Numerico(Mid(FIM, P9 + 7))
            FIM = Strings.Left(FIM, P9 - 1)
        End If
        If Not ATIV_PARA(X) Then
            If Not errou Then VALOR_NUM(VARIAVEL) = Valor_Numerico(Mid(EXPR9, PI + 1, PA - PI - 1))
            ATIV_PARA(X) = True
        Else
            VALOR_NUM(VARIAVEL) = VALOR_NUM(VARIAVEL) + PARA_PASSO
        End If
        If Not errou Then LIMITE = Valor_Numerico(FIM)
        If errou Then Exit Sub
        ' The test direction follows the sign of the step. With 1 to 10 step 2, the values are 1,
        ' 3, 5, 7, 9, then 11 > 10 exits.
        If (PARA_PASSO >= 0 And VALOR_NUM(VARIAVEL) > LIMITE) Or (PARA_PASSO < 0 And VALOR_NUM(VARIAVEL) < LIMITE) Then
            ' Clearing ATIV_PARA means a later arrival at this loop starts again from inicio. The
            ' jump to FIMPARA plus the increment leaves the loop.
            ATIV_PARA(X) = False
            i = N_FIMPARA(X)
        End If
    End Sub

    ''' <summary>
    ''' A condition in SE's form, decided by SE() itself: the line is entered in SE's table for the
    ''' call, and SE() moves i only when the condition is false.
    ''' </summary>
    Private Function Condicao(ByVal EXPRESSAO_LOGICA As String) As Boolean
        ' i is saved because SE() may move it, and it is put back before returning.
        Dim LINHA_ATUAL = i
        EXPR9 = EXPRESSAO_LOGICA & " ENTAO"
        INDSE = INDSE + 1
        N_SE(INDSE) = LINHA_ATUAL
        ' -1 matches no line number, so the temporary entry never has a SENAO.
        N_SENAO(INDSE) = -1
        A = SE()
        INDSE = INDSE - 1
        ' i unchanged means SE() found the condition true.
        Condicao = (i = LINHA_ATUAL)
        i = LINHA_ATUAL
    End Function

    ''' <summary>The index, 1 to quantidade, of the line i in a block table; quantidade + 1 when it is not there.</summary>
    Private Function Na_Tabela(ByVal tabela As IList, ByVal quantidade As Integer) As Integer
        Dim X As Integer
        For X = 1 To quantidade
            ' With no match the loop ends with X = quantidade + 1; an empty table gives 1.
            If tabela(X) = i Then Exit For
        Next
        Return X
    End Function

    ''' <summary>Position of " FACA" (or " FAÇA") in the text, 0 when there is none.</summary>
    Private Function Posicao_Faca(ByVal texto As String) As Integer
        ' The added space lets a FACA at the very end match " FACA ". The result is the position
        ' of its leading space, so "X < 3 FACA" gives 6.
        Posicao_Faca = InStr(1, texto & " ", " FACA ")
        If Posicao_Faca = 0 Then Posicao_Faca = InStr(1, texto & " ", " FAÇA ")
    End Function

    ''' <summary>A colour name of Cores; any other name is error 22.</summary>
    Private Function Cor_Nomeada(ByVal nome As String) As Integer
        nome = Trim(nome)
        Cor_Nomeada = Cores(nome)
        ' A result of 0 counts as an error unless the name is PRETO or PRETA.
        If Cor_Nomeada = 0 And nome <> "PRETO" And nome <> "PRETA" Then
            EXPR9 = nome
            A = errado(22, "", i)
        End If
    End Function

    ''' <summary>Splits a list at the commas that are outside quotes, parentheses and brackets.</summary>
    Private Function Separa_Argumentos(ByVal texto As String) As List(Of String)
        Dim lista As New List(Of String)
        Dim nivel As Integer = 0
        Dim dentro As Boolean = False
        Dim inicio As Integer = 1
        For X As Integer = 1 To Len(texto)
            Select Case Mid(texto, X, 1)
                ' Commas inside quotes or brackets are kept: '1, "a,b", F(3,4)' gives three items.
                Case Chr(34) : dentro = Not dentro
                Case "(", "[" : If Not dentro Then nivel += 1
                Case ")", "]" : If Not dentro Then nivel -= 1
                Case ","
                    If Not dentro And nivel = 0 Then
                        lista.Add(Trim(Mid(texto, inicio, X - inicio)))
                        inicio = X + 1
                    End If
            End Select
        Next
        ' Blank text gives an empty list. Empty items between commas stay as "", which callers
        ' check for.
        If Trim(texto) <> "" Then lista.Add(Trim(Mid(texto, inicio)))
        Return lista
    End Function

    Private Function Tem_Operador(ByVal termo As String) As Boolean
        ' Any "-" counts, so "-5" goes to avaliacao, and "(" sends function calls there too. MOD
        ' and DIV need surrounding spaces.
        For Each sinal As String In {"+", "-", "*", "/", "^", "%", "\", "(", " MOD ", " DIV "}
            If InStr(1, termo, sinal) > 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>A number, a numeric variable or array element, or a numeric expression.</summary>
    Private Function Valor_Numerico(ByVal termo As String) As Object
        termo = Trim(termo)
        If Tem_Operador(termo) Then Return avaliacao(termo)
        ' A first character that is a digit or a dot marks a literal, which Xdec converts; empty
        ' text goes there too.
        If termo = "" OrElse InStr(1, "0123456789.", Strings.Left(termo, 1)) > 0 Then Return Xdec(termo)
        A = localiza_variavel(termo)
        If XTIPOVAR = 0 Then A = errado(32, termo, i) : Return 0
        ' A text variable in a numeric place is error 29, and 0 is returned.
        If XTIPOVAR <> 1 Then A = errado(29, termo, i) : Return 0
        Return yVal
    End Function

    ''' <summary>An item as ESCREVA writes it: "text", a variable (numbers as Trim(Str(value))), a number or a numeric expression.</summary>
    Private Function Valor_Texto(ByVal termo As String) As String
        termo = Trim(termo)
        If Strings.Left(termo, 1) = Chr(34) Then
            ' A quoted literal must also end in a quote; otherwise error 11. '"OLA"' gives OLA.
            If Len(termo) < 2 Or Strings.Right(termo, 1) <> Chr(34) Then A = errado(11, "", i) : Return ""
            Return Mid(termo, 2, Len(termo) - 2)
        End If
        If Tem_Operador(termo) OrElse InStr(1, "0123456789.", Strings.Left(termo, 1)) > 0 Then
            Dim valor = Valor_Numerico(termo)
            If errou Then Return ""
            ' Str puts a space before non-negative numbers, so Trim makes 5 into "5".
            Return Trim(Str(valor))
        End If
        A = localiza_variavel(termo)
        If XTIPOVAR = 0 Then A = errado(32, termo, i) : Return ""
        If XTIPOVAR = 1 Then Return Trim(Str(yVal))
        ' A text array element is read from VALOR_ARRANJO_CHAR, indexed as (variable, element).
        If XINDARRANJO > 0 Then Return VALOR_ARRANJO_CHAR(XINDVAR, XINDARRANJO)
        Return VALOR_CHAR(XINDVAR)
    End Function

End Class
