' Reports errors found while checking or running an algorithm, and provides helpers that work on
' its expression text. errado turns a numeric error code into a Portuguese message and marks the
' run as failed through the shared flags errou, executou and executando. It also highlights the
' offending source text M(I33) in FrmINTERS.txtalg and switches to that form. testelog evaluates
' one relational comparison, and tira_espaco strips blanks outside double quotes while keeping the
' spaces around MOD and DIV. Both send any run-time exception to errado with code 69 and the
' shared index i, and InStr_Fora_Aspas finds a substring only outside quoted text.
Partial Public Class FrmTela1
    Inherits Form


    ''' <summary>
    ''' Closes this form and builds the message for code C33, appending v33 (or the shared EXPR9 for
    ''' codes 21 and 22) where the message names an item. It then shows FrmINTERS with the error
    ''' panel. I33 indexes both the source text M and NUMERO_DA_LINHA. A code outside 1 to 79
    ''' matches no case and leaves the message text empty.
    ''' </summary>
    Function errado(C33, v33, I33)
        Close()
        Dim ERRO = ""
        Select Case C33
            Case 1
                ERRO = ERRO & "Excesso de estruturas condicionais."
            Case 2
                ERRO = ERRO + "FIMSE não encontrado."
            Case 3
                ERRO = ERRO + "Início da rotina não encontrado."
            Case 4
                ERRO = ERRO + "Declaração de variável em local errado."
            Case 5
                ERRO = ERRO + "Comando de declaração incompleto."
            Case 6
                ERRO = ERRO + "Tipo de variável inválido ou não definido."
            Case 7
                ERRO = ERRO + "Nome de variável não definido."
            Case 8
                ERRO = ERRO + "Variável não permitida ou já existente: " + v33
            Case 9
                ERRO = ERRO + "Excesso de vírgulas na declaração."
            Case 10
                ERRO = ERRO & "Excesso de parâmetros."
            Case 11
                ERRO = ERRO & "Expressão inválida (faltam aspas)."
            Case 12
                ERRO = ERRO & "Falta o nome da variável."
            Case 13
                ERRO = ERRO & "Falta a vírgula."
            Case 14
                ERRO = ERRO & "SE sem ENTAO."
            Case 15
                ERRO = ERRO & "Falta operador."
            Case 16
                ERRO = ERRO & "Falta operando."
            Case 17
                ERRO = ERRO & "Expressão inválida."
            Case 18
                ERRO = ERRO & "Tipos diferentes."
            Case 19
                ERRO = ERRO & "Erro na estrutura condicional."
            Case 20
                ERRO = ERRO + "Operador inválido: " + v33
            Case 21
                ERRO = ERRO + "Rótulo não encontrado: " & EXPR9
            Case 22
                ERRO = ERRO + "Cor inválida: " & EXPR9
            Case 23
                ERRO = ERRO & "Falta indicação de linha e coluna."
            Case 24
                ERRO = ERRO & "Faltam coordenadas (linhas e colunas)."
            Case 25
                ERRO = ERRO + "Faltam parâmetros."
            Case 26
                ERRO = ERRO & "Comando inválido."
            Case 27
                ERRO = ERRO + "Expressão invalida para variável tipo caractere."
            Case 28
                ERRO = ERRO & "Variável ou constante não encontrada."
            Case 29
                ERRO = ERRO + "Erro de expressão ou variável não numérica: " + v33
            Case 30
                ERRO = ERRO & "Faltam parênteses."
            Case 31
                ERRO = ERRO + "Fim de rotina não encontrado."
            Case 32
                ERRO = ERRO + "Variável não declarada: " + v33
            Case 33
                ERRO = ERRO + "Uso indevido da vírgula como ponto decimal."
            Case 34
                ERRO = ERRO + "Divisão por zero."
            Case 35
                ERRO = ERRO + "Erro de expressão ou variável não caractere: " + v33
            Case 36
                ERRO = ERRO + "ENQUANTO sem o FACA."
            Case 37
                ERRO = ERRO & "Não é possível aninhar estruturas de repetição."
            Case 38
                ERRO = ERRO & "FIMENQUANTO sem ENQUANTO."
            Case 39
                ERRO = ERRO & "ENQUANTO sem FIMENQUANTO."
            Case 40
                ERRO = ERRO & "Limite de ciclos esgotado."
            Case 41
                ERRO = ERRO & "ATEQUE sem REPITA."
            Case 42 'repita
                ERRO = ERRO & "Excesso de estruturas de repetição."
            Case 43 'repita
                ERRO = ERRO & "Final da estrutura não encontrado."
            Case 44 'Para
                ERRO = ERRO & "Iniciação inválida da estrutura 'PARA'."
            Case 45 'Para
                ERRO = ERRO & "FIMPARA sem PARA."
            Case 46
                ERRO = ERRO + "Erro de expressão ou variável não encontrada: " + v33
            Case 47
                ERRO = ERRO + "Não é possível aninhar estruturas 'CASO'."
            Case 48
                ERRO = ERRO + "Instrução 'SEJA' fora da estrutura 'CASO'."
            Case 49
                ERRO = ERRO + "'SEJA' sem 'FACA'."
            Case 50
                ERRO = ERRO + "'FIMCASO' não encontrado."
            Case 51
                ERRO = ERRO + "Excesso de operadores lógicos."
            Case 52
                ERRO = ERRO + "Erro de expressão."
            Case 53
                ERRO = ERRO + "Parâmetro fora de faixa."
            Case 54
                ERRO = ERRO + "Excesso de variáveis declaradas."
            Case 55
                ERRO = ERRO + "Excesso de arquivos declarados."
            Case 56
                ERRO = ERRO + "Erro na declaração do arquivo: " + v33
            Case 57
                ERRO = ERRO + "Arquivo nao declarado: " + v33
            Case 58
                ERRO = ERRO + "Arquivo nao pode ser aberto: " + v33
            Case 59
                ERRO = ERRO + "Arquivo já está aberto: " + v33
            Case 60
                ERRO = ERRO + "Cor só pode ser atribuída a uma variável caractere."
            Case 61
                ERRO = ERRO + "Campo chave não existe no registro: " + v33
            Case 62
                ERRO = ERRO + "Arquivo não está aberto: " + v33
            Case 63
                ERRO = ERRO + "Erro de leitura no arquivo: " + v33
            Case 64
                ERRO = ERRO + "SUBROTINA não encontrada: " + v33
            Case 65
                ERRO = ERRO + "Impossível chamar SUBROTINA dentro de outra."
            Case 66
                ERRO = ERRO + "Chamada de SUBROTINA dentro de estrutura de repetição."
            Case 67
                ERRO = ERRO + "Fim de Subrotina impróprio."
            Case 68
                ERRO = ERRO + "Atribuição de dado caracter à variável numérica."
            Case 69
                ERRO = ERRO + "Erro de Run-Time."
            Case 70
                ERRO = ERRO + "Algoritmo não encontrado: " + v33
            Case 71
                ERRO = ERRO + "Excesso de arranjos."
            Case 72
                ERRO = ERRO + "Dimensão inválida (menor que 1 ou maior que 100)."
            Case 73
                ERRO = ERRO + "Índice fora de faixa."
            Case 74
                ERRO = ERRO + "Variável não encontrada ou índice fora de faixa."
            Case 75
                ERRO = ERRO + "Coordenada não definida. Sintaxe: GRAF_POSICIONE X,Y"
            Case 76
                ERRO = ERRO + "Erro de sintaxe na declaração de objeto BotãodeComando."
            Case 77
                ERRO = ERRO + "Número da entrada inválido (use apenas 1, 2 ou 3)"
            Case 78
                ERRO = ERRO + "Número da entrada inválido (use apenas 1, 2, 3 ou 4)"
            Case 79
                ERRO = ERRO + "Porta serial ou taxa de transmissão não selecionada."
        End Select
        ' Marks the run as ended with an error: errou and executou are set and executando is
        ' cleared.
        errou = True
        executou = True
        executando = False

        'MOSTRA VARIAVEL QUE ESTÁ ERRADA
        ' The search starts at the error's own line, so an earlier line with the same text is not
        ' the one marked.
        p = FrmINTERS.txtalg.Find(Trim(M(I33)), Math.Max(FrmINTERS.txtalg.GetFirstCharIndexFromLine(Math.Max(NUMERO_DA_LINHA(I33) - 1, 0)), 1), Len(FrmINTERS.txtalg.Text), RichTextBoxFinds.None)
        If p > 0 Then
            ' Colors the matched text red, then collapses the selection to length 0 at p, so the
            ' caret rests on the error while the red color stays on the text.
            FrmINTERS.txtalg.SelectionStart = p
            FrmINTERS.txtalg.SelectionLength = Len(Trim(M(I33)))
            FrmINTERS.txtalg.SelectionColor = Color.Red
            FrmINTERS.txtalg.SelectionStart = p
            FrmINTERS.txtalg.SelectionLength = 0
        End If
        FrmINTERS.pcterro.Visible = True
        FrmINTERS.lbl1.Text = "LINHA: " & Str(NUMERO_DA_LINHA(I33))
        FrmINTERS.lbl2.Text = "ERRO : " & ERRO
        FrmINTERS.lbl3.Text = Trim(M(I33))
        executou = True
        ' When placa is 1, FrmPlaca is also closed before FrmINTERS is maximized and shown.
        If placa = 1 Then
            FrmPlaca.Close()
        End If
        FrmINTERS.WindowState = FormWindowState.Maximized
        Close()
        FrmINTERS.Show()
        Return errado
    End Function
    ''' <summary>
    ''' Evaluates T1 OPE T2 with late binding, where "#" means not equal. Each case returns the
    ''' negation of the opposite test, so testelog(3, "&lt;=", 5) finds 3 &gt; 5 false and returns
    ''' True. An operator not listed falls out of the Select and returns False.
    ''' </summary>
    Function testelog(T1, OPE, T2)
        On Error GoTo erro7
        testelog = False
        Select Case OPE
            Case "="
                If T1 <> T2 Then
                    Return False
                Else
                    Return True
                End If
            Case "#"
                If T1 = T2 Then
                    Return False
                Else
                    Return True
                End If
            Case "<"
                If T1 >= T2 Then
                    Return False
                Else
                    Return True
                End If
            Case ">"
                If T1 <= T2 Then
                    Return False
                Else
                    Return True
                End If
            Case "<="
                If T1 > T2 Then
                    Return False
                Else
                    Return True
                End If
            Case ">="
                If T1 < T2 Then
                    Return False
                Else
                    Return True
                End If
        End Select
        Exit Function
' A comparison that cannot be made, such as a non-numeric string against a number, raises an
' exception that lands here. errado then reports code 69 for the shared line index i, and False is
' returned.
erro7:
        A = errado(69, "", i)
        Return testelog
    End Function
    ''' <summary>InStr(1, texto, busca) for a busca outside double quotes; 0 when there is none.</summary>
    Function InStr_Fora_Aspas(texto, busca)
        ' For the text "a=b" = c (quotes included) and busca "=", position 3 has one quote before
        ' it and is skipped. Position 7 has two quotes before it and is returned.
        Dim P As Integer = InStr(1, texto, busca)
        ' A match with an odd number of quotes before it lies inside a quoted text.
        Do While P > 0 AndAlso UBound(Split(Strings.Left(texto, P), Chr(34))) Mod 2 = 1
            P = InStr(P + 1, texto, busca)
        Loop
        Return P
    End Function
    ''' <summary>
    ''' Removes blanks from an expression outside double-quoted text. Spaces around MOD and DIV are
    ''' first swapped for Chr(215) so they survive, then turned back into spaces, so "A MOD 2 + B"
    ''' becomes "A MOD 2+B". Any Chr(215) already in the input also ends up as a space.
    ''' </summary>
    Function tira_espaco(A99)
        On Error GoTo erro7
        A99 = Replace(A99, " MOD ", Chr(215) + "MOD" + Chr(215))
        C99 = ""
        A99 = Replace(A99, " DIV ", Chr(215) + "DIV" + Chr(215))
        ' With no quote present, only the space character is removed. The character loop below
        ' also drops tabs and other codes up to 32, but it runs only when the line contains a
        ' quote.
        If InStr(1, A99, Chr(34)) > 0 Then
            ASPA = False
            For I99 = 1 To Len(A99)
                C999 = Mid(A99, I99, 1)
                If C999 = Chr(34) Then
                    ' ASPA flips on each quote. The quote itself is kept either way because its
                    ' code, 34, is above 32, so a quoted literal keeps its delimiters and its
                    ' inner spaces.
                    If ASPA = False Then
                        ASPA = True
                    Else
                        ASPA = False
                    End If
                End If
                If Asc(C999) > 32 Or ASPA = True Then C99 = C99 + C999
            Next
        Else
            C99 = Replace(A99, " ", "")
        End If
        C99 = Replace(C99, Chr(215), " ")
        Return C99
' Reached only through an exception, since the normal path returns C99 above. It reports code 69
' through errado with the shared i.
erro7:
        A = errado(69, "", i)
        Return tira_espaco
    End Function
End Class
