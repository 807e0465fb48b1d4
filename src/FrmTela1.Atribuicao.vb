Imports System
Imports System.IO.Ports
Imports System.Threading
Imports System.Threading.Thread
Imports System.Runtime.InteropServices

Partial Public Class FrmTela1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one assignment from COMANDO9 as "target = expression" and stores the result into
    ''' VALOR_NUM, VALOR_CHAR or their array forms. The return value is never set, so callers get
    ''' Nothing, and errors are reported only through errado.
    ''' </summary>
    Function atribui() As Object
        'REALIZA A ATIVIDADE DE ATRIBUIÇÃO (ANALOGICAR1.0=10)
        On Error GoTo fimerro
        ' While flag_vapara is set the statement is not evaluated. The timer is re-armed with rec
        ' switched off and RETORNA set, and the function returns.
        If flag_vapara Then
            rec.ativado = False
            RETORNA = True
            Chkvapara_Click()
            Timer_vapara.Enabled = True
            Exit Function
        End If
        yCalc = True
        'procura o sinal de igual
        P9 = InStr(1, COMANDO9, "=")
        ' When COMANDO9 has no "=", P9 is 0 and Left gets a length of -1. That raises an
        ' exception, which lands at fimerro as error 69.
        VARIA9 = Trim(Microsoft.VisualBasic.Left(COMANDO9, P9 - 1))
        'pega a expressão no comando
        EXPR9 = Mid(COMANDO9, P9 + 1, Len(COMANDO9) - P9)
        'tira os espacos em branco antes e depois da variável
        EXPR9 = Trim(EXPR9)
        'se nao tiver nada apos o sinal de igual, da erro!
        If EXPR9 = "" Then
            A = errado(26, "", i)
            Exit Function
        End If
        'verifica se a variável que recebe o valor existe. se não criar um erro
        A = localiza_variavel(VARIA9)
        'xtipovar 1=numerico,2=caracter
        TIPO9 = XTIPOVAR
        ' These copies are taken at once because the second localiza_variavel call below
        ' overwrites XTIPOVAR, XINDVAR and XINDARRANJO with the source variable's values.
        IND9 = XINDVAR
        ARRANJO9 = XINDARRANJO
        If TIPO9 = 0 Then
            A = errado(32, VARIA9, i)
            Exit Function
        End If

        ' yCalc was set True above, so this exits only if localiza_variavel cleared it.
        If Not yCalc Then Exit Function

        ' Nothing is stored here. The target's type, index and array slot go into rec, and INICIO9
        ' keeps i, for the later key handling.
        If Trim(EXPR9) = "FTECLA" Then
            tecla = 0
            teclaf = 0
            teclaf_char = ""
            ftecla = True
            flag_timer = True
            rec.ativado = True
            rec.valor = ""
            rec.tipovar = TIPO9
            rec.indvar = IND9
            rec.arranjo = ARRANJO9
            INICIO9 = i
            RETORNA = True
            chkftecla_Click()
            Exit Function
        End If

        'comando Analógica###
        If Trim(Microsoft.VisualBasic.Left(EXPR9, 9)) = "ANALOGICA" Or Trim(Microsoft.VisualBasic.Left(EXPR9, 9)) = "ANALÓGICA" Then
            If TIPO9 <> 1 Then
                A = errado(27, "", i)
                Exit Function
            End If
            EXPR9 = EXPR9 & "   "
            'pega os próximos caracteres depois do comando 
            EXPR9 = Trim(Mid(EXPR9, 10, Len(EXPR9) - 9))
            If EXPR9 = "" Then
                A = errado(7, "", i)
                Exit Function
            End If
            'testa se existe algo depois do comando
            pontox9 = Val(EXPR9)
            ' Val stops at the first non-numeric character, so "2X" gives 2. A fractional value
            ' such as 2.5 is no channel either.
            If pontox9 < 1 Or pontox9 > 3 Or pontox9 <> Int(pontox9) Then
                'se nao for um numero entre 1 e 3 da erro
                A = errado(77, "", i)
                'sai da funcao
                Exit Function
            End If
            Select Case pontox9


                Case 1
                    ' Channels 1 to 3 are read from BufferIn bytes 2 to 4.
                    If ARRANJO9 > 0 Then VALOR_ARRANJO_NUM(IND9, ARRANJO9) = BufferIn(2) Else VALOR_NUM(IND9) = BufferIn(2)
                Case 2
                    If ARRANJO9 > 0 Then VALOR_ARRANJO_NUM(IND9, ARRANJO9) = BufferIn(3) Else VALOR_NUM(IND9) = BufferIn(3)
                Case 3
                    If ARRANJO9 > 0 Then VALOR_ARRANJO_NUM(IND9, ARRANJO9) = BufferIn(4) Else VALOR_NUM(IND9) = BufferIn(4)
            End Select
            Exit Function
        End If

        If Trim(Microsoft.VisualBasic.Left(EXPR9, 7)) = "DIGITAL" Then
            If TIPO9 <> 1 Then
                A = errado(27, "", i)
                Exit Function
            End If
            EXPR9 = EXPR9 & "   "
            'pega os próximos caracteres depois do comando 
            EXPR9 = Trim(Mid(EXPR9, 8, Len(EXPR9) - 7))
            If EXPR9 = "" Then
                A = errado(7, "", i)
                Exit Function
            End If
            'testa se existe algo depois do comando
            pontox9 = Val(EXPR9)
            If pontox9 < 1 Or pontox9 > 4 Or pontox9 <> Int(pontox9) Then
                'se nao for um numero entre 1 e 4 da erro
                A = errado(78, "", i)
                'sai da funcao
                Exit Function
            End If
            Select Case pontox9
                Case 1
                    If ARRANJO9 > 0 Then VALOR_ARRANJO_NUM(IND9, ARRANJO9) = EntDig1 Else VALOR_NUM(IND9) = EntDig1
                Case 2
                    If ARRANJO9 > 0 Then VALOR_ARRANJO_NUM(IND9, ARRANJO9) = EntDig2 Else VALOR_NUM(IND9) = EntDig2
                Case 3
                    If ARRANJO9 > 0 Then VALOR_ARRANJO_NUM(IND9, ARRANJO9) = EntDig3 Else VALOR_NUM(IND9) = EntDig3
                Case 4
                    If ARRANJO9 > 0 Then VALOR_ARRANJO_NUM(IND9, ARRANJO9) = EntDig4 Else VALOR_NUM(IND9) = EntDig4
            End Select
            Exit Function
        End If

        If Trim(Microsoft.VisualBasic.Left(EXPR9, 10)) = "ESTADO_USB" Then
            If TIPO9 <> 1 Then
                A = errado(27, "", i)
                Exit Function
            End If
            If ARRANJO9 > 0 Then VALOR_ARRANJO_NUM(IND9, ARRANJO9) = CInt(USBConect) Else VALOR_NUM(IND9) = CInt(USBConect)
            Exit Function
        End If

        ' The first ten characters must be "XCLICK" plus spaces, so "XCLICK2" does not match and
        ' falls through to the later checks.
        If Trim(Microsoft.VisualBasic.Left(EXPR9, 10)) = "XCLICK" Then
            If TIPO9 <> 1 Then
                A = errado(27, "", i)
                Exit Function
            End If
            If ARRANJO9 > 0 Then VALOR_ARRANJO_NUM(IND9, ARRANJO9) = Xclicado Else VALOR_NUM(IND9) = Xclicado
            Exit Function
        End If

        If Trim(Microsoft.VisualBasic.Left(EXPR9, 10)) = "YCLICK" Then
            If TIPO9 <> 1 Then
                A = errado(27, "", i)
                Exit Function
            End If
            If ARRANJO9 > 0 Then VALOR_ARRANJO_NUM(IND9, ARRANJO9) = Yclicado Else VALOR_NUM(IND9) = Yclicado
            Exit Function
        End If

        If Trim(Microsoft.VisualBasic.Left(EXPR9, 10)) = "CORCLICK" Then
            If TIPO9 <> 2 Then
                A = errado(60, "", i)
                Exit Function
            End If
            If ARRANJO9 > 0 Then VALOR_ARRANJO_CHAR(IND9, ARRANJO9) = Corclicada Else VALOR_CHAR(IND9) = Corclicada
            Exit Function
        End If


        'retorna a data (dia) atual do sistema
        If Trim(Microsoft.VisualBasic.Left(EXPR9, 6)) = "HOJE()" Then
            A = funcaohoje()
            If Not yCalc Then Exit Function
            Exit Function
        End If

        'seleciona um número randômico
        If Trim(Microsoft.VisualBasic.Left(EXPR9, 10)) = "RANDOMICO(" Then
            A = funcaorandomico()
            If Not yCalc Then Exit Function
            Exit Function
        End If

        'retorna um caracter de uma string
        If Trim(Microsoft.VisualBasic.Left(EXPR9, 6)) = "PARTE(" Then
            A = funcaoparte()
            If Not yCalc Then Exit Function
            Exit Function
        End If

        ' This compare is not trimmed, so a space must follow COR_XY. A bare "COR_XY" falls
        ' through and is looked up as a variable name.
        If Microsoft.VisualBasic.Left(EXPR9, 7) = "COR_XY " Then
            A = funcaoCorXY()
            If Not yCalc Then Exit Function
            Exit Function
        End If

        'retorna o comprimento de uma string
        If Trim(Microsoft.VisualBasic.Left(EXPR9, 8)) = "TAMANHO(" Then
            A = funcaotamanho()
            If Not yCalc Then Exit Function
            Exit Function
        End If

        'retorna o valor numérico do conteudo de uma string
        If Trim(Microsoft.VisualBasic.Left(EXPR9, 6)) = "VALOR(" Then
            A = funcaovalor()
            If Not yCalc Then Exit Function
            Exit Function
        End If

        'converte um número para o seu equivalente em string
        If Trim(Microsoft.VisualBasic.Left(EXPR9, 6)) = "TEXTO(" Then
            A = funcaotexto()
            If Not yCalc Then Exit Function
            Exit Function
        End If

        'testa se existe um sinal de & na expressão (que é do concatena)
        If InStr(1, EXPR9, "&") > 0 Then
            A = operacao_concatena()
            If Not yCalc Then Exit Function
            Exit Function
        End If

        'testa se existe o + na expressão
        'OU - ,*,%,^,(,MOD,DIV (fora de aspas: "a-b" é um texto)
        If InStr_Fora_Aspas(EXPR9, "+") > 0 Or InStr_Fora_Aspas(EXPR9, "-") > 0 _
        Or InStr_Fora_Aspas(EXPR9, "*") > 0 Or InStr_Fora_Aspas(EXPR9, "/") > 0 _
        Or InStr_Fora_Aspas(EXPR9, "%") > 0 Or InStr_Fora_Aspas(EXPR9, "^") > 0 _
        Or InStr_Fora_Aspas(EXPR9, "(") > 0 Or InStr_Fora_Aspas(EXPR9, " MOD ") > 0 _
        Or InStr_Fora_Aspas(EXPR9, " DIV ") > 0 Then
            'se nao tem erro!
            If TIPO9 <> 1 Then
                A = errado(27, "", i)
                Exit Function
            End If
            If ARRANJO9 > 0 Then
                VALOR_ARRANJO_NUM(IND9, ARRANJO9) = avaliacao(EXPR9)
            Else
                VALOR_NUM(IND9) = avaliacao(EXPR9)
            End If
            If Not yCalc Then Exit Function
            Exit Function
        End If

        'se o primeiro caracter for um numero
        If Asc(Microsoft.VisualBasic.Left(EXPR9, 1)) > 47 And Asc(Microsoft.VisualBasic.Left(EXPR9, 1)) < 58 Then
            'teste se é um numero válido
            For I99 = 1 To Len(EXPR9)
                'pega cada letra da esquerda para a direita
                If (Asc(Mid(EXPR9, I99, 1)) < 48 Or
                Asc(Mid(EXPR9, I99, 1)) > 57) And Asc(Mid(EXPR9, I99, 1)) <> 46 Then
                    'reporta erro!
                    A = errado(17, "", i)
                    'sai fora do sub
                    Exit Function
                End If
            Next
            ' Syntax is checked first, so a malformed literal reports 17 even when the target is a
            ' text variable.
            If TIPO9 = 2 Then
                A = errado(18, "", i)
                'sai fora do sub
                Exit Function
            End If
            If ARRANJO9 > 0 Then
                VALOR_ARRANJO_NUM(IND9, ARRANJO9) = Xdec(EXPR9)
            Else
                VALOR_NUM(IND9) = Xdec(EXPR9)
            End If
            If Not yCalc Then Exit Function
            Exit Function
        End If

        'se o primeiro caracter for uma aspa
        'ou seja a variavel string
        If Microsoft.VisualBasic.Left(EXPR9, 1) = Chr(34) Then
            'pega o conteudo entre aspas
            'EXPR9 é a variável que contem a expressão no complemento
            'tira a primeria aspa
            EXPR9 = Mid(EXPR9, 2, Len(EXPR9) - 1)
            'procura a segunda aspa
            P9 = InStr(1, EXPR9, Chr(34))
            If P9 > 0 Then
                'tira a segunda aspa
                EXPR9 = Mid(EXPR9, 1, P9 - 1)

                'verifica tipo da variável.
                'numérica=1 caracter=2
                If TIPO9 = 1 Then
                    A = errado(18, "", i)
                    Exit Function
                End If
                'atribui o valor de expressao a variavel
                If ARRANJO9 > 0 Then
                    VALOR_ARRANJO_CHAR(IND9, ARRANJO9) = EXPR9
                Else
                    VALOR_CHAR(IND9) = EXPR9
                End If
                Exit Function
            Else
                'nao existe a segunda aspa, entao da erro de sintaxe
                'reporta erro!
                A = errado(17, "", i)
                'sai fora do sub
                Exit Function
            End If
        End If

        'Verifica se a variavel já foi criada ou passada como parâmetro
        'se nao devolve o erro
        'se first=true entao é a criacao de primeira ou passada como parametro
        'caso contrario é uma nova criacao de fora do sub, entao nao pode!
        A = localiza_variavel(EXPR9)

        'xtipovar 1=numerico,2=caracter
        TIPO99 = XTIPOVAR
        IND99 = XINDVAR
        If TIPO99 = 0 Then
            A = errado(32, EXPR9, i)
            Exit Function
        End If
        'verifica se a variável que recebe o valor é do mesmo tipo que a que contem o
        'valor. devolve erro se não for
        If TIPO9 <> TIPO99 Then
            A = errado(18, "", i)
            Exit Function
        End If
        If TIPO9 = 1 Then
            ' XINDARRANJO here belongs to the source variable, while ARRANJO9 holds the target's
            ' array slot.
            If XINDARRANJO > 0 Then
                If ARRANJO9 > 0 Then
                    VALOR_ARRANJO_NUM(IND9, ARRANJO9) = VALOR_ARRANJO_NUM(IND99, XINDARRANJO)
                Else
                    VALOR_NUM(IND9) = VALOR_ARRANJO_NUM(IND99, XINDARRANJO)
                End If
            Else
                If ARRANJO9 > 0 Then
                    VALOR_ARRANJO_NUM(IND9, ARRANJO9) = VALOR_NUM(IND99)
                Else
                    VALOR_NUM(IND9) = VALOR_NUM(IND99)
                End If
            End If
        Else
            If XINDARRANJO > 0 Then
                If ARRANJO9 > 0 Then
                    VALOR_ARRANJO_CHAR(IND9, ARRANJO9) = VALOR_ARRANJO_CHAR(IND99, XINDARRANJO)
                Else
                    VALOR_CHAR(IND9) = VALOR_ARRANJO_CHAR(IND99, XINDARRANJO)
                End If
            Else
                If ARRANJO9 > 0 Then
                    VALOR_ARRANJO_CHAR(IND9, ARRANJO9) = VALOR_CHAR(IND99)
                Else
                    VALOR_CHAR(IND9) = VALOR_CHAR(IND99)
                End If
            End If
        End If
        Exit Function
        'para tratamento de erro interno
fimerro:
        ' Any runtime error while running the statement, such as a bad index, is reported as error
        ' 69.
        A = errado(69, "", i)
    End Function

End Class
