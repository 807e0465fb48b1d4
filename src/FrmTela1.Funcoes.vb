Partial Public Class FrmTela1
    Inherits System.Windows.Forms.Form

    'EM CASO DE CAPACIDADE ESTOURADA 'MODTELA'


    Public Function funcaoparte()


        On Error GoTo L0

        ' Set on entry so that a False seen after localiza_variavel or Xdec comes from a call made
        ' in this function, not an earlier one.
        yCalc = True

        'parte(EXPR9 , POSICAO_TEXSTO_INICIO, POSICAO_TEXSTO_FINAL)

        If TIPO9 = 1 Then 'tipo numerico def. ação
            A = errado(18, "", i) 'function não é um parametro nesta fase
            Exit Function  'function não é um parametro nesta fase

        End If

        'acrescentei : '-1 abfaixo para retirar o caracter ')'

        P9 = InStr(1, EXPR9, ")")
        If P9 = 0 Then
            A = errado(52, "", i) 'ERRO DE FOMATO
            Exit Function
        End If

        ' Keeps characters 7 to Len - 1, dropping the first six and the last one; "parte(A,1,3)"
        ' (length 12) leaves "A,1,3".
        VAR_AUX = Trim(Mid(EXPR9, 7, Len(EXPR9) - 7))

        P9 = InStr(1, VAR_AUX, ",") 'localiza a virgula que separa o texto da variável da posição inicial da string
        If P9 = 0 Then
            A = errado(13, "", i) 'parentesis ou virgula sem resposta
            Exit Function
        End If

        VARIA99 = Strings.Left(VAR_AUX, P9 - 1) 'copia porção do texto a esquerda do 1 parametro parte
        VAR_AUX = Strings.Right(VAR_AUX, Len(VAR_AUX) - P9)
        '-----------------------------------------------------------------------------------------

        P9 = InStr(1, VAR_AUX, ",")
        If P9 = 0 Then
            A = errado(13, "", i) 'parentesis ou virgula sem resposta
            Exit Function
        End If

        VARI1 = Trim(Strings.Left(VAR_AUX, P9 - 1))

        ' Any first character that is not a digit, a minus sign included, is taken as the start of
        ' a variable name. An empty argument makes Asc raise, which ends in L0 with error 69.
        If Asc(Strings.Left(VARI1, 1)) < 48 Or Asc(Strings.Left(VARI1, 1)) > 57 Then 'NÂO NUMERICO OU NEGATIVO, SE POSITIVO OU NEGATIVO ASC |=<>45
            A = localiza_variavel(VARI1)

            If yCalc = False Then Exit Function

            IND99 = XINDVAR

            ' Positions must come from a numeric variable (XTIPOVAR 1).
            If IND99 = 0 Or XTIPOVAR <> 1 Then
                A = errado(35, VARI1, i)
                Exit Function
            End If

            If XINDARRANJO > 0 Then 'ARRANJO
                PARTE_INICIO = VALOR_ARRANJO_NUM(IND99, XINDARRANJO)
            Else
                PARTE_INICIO = VALOR_NUM(IND99)
            End If

        Else

            PARTE_INICIO = Xdec(VARI1)

            If yCalc = False Then Exit Function

        End If
        '---------------------------------------------------------------
        VAR_AUX = Strings.Right(VAR_AUX, Len(VAR_AUX) - P9)
        VARI1 = Trim(VAR_AUX)


        If Asc(Strings.Left(VARI1, 1)) < 48 Or Asc(Strings.Left(VARI1, 1)) > 57 Then 'NÂO NUMERICO OU NEGATIVO, SE POSITIVO OU NEGATIVO ASC =45
            A = localiza_variavel(VARI1)

            If yCalc = False Then Exit Function

            IND99 = XINDVAR

            If IND99 = 0 Or XTIPOVAR <> 1 Then
                A = errado(35, VARI1, i)
                Exit Function
            End If

            If XINDARRANJO > 0 Then 'ARRANJO
                PARTE_FIM = VALOR_ARRANJO_NUM(IND99, XINDARRANJO)
            Else
                PARTE_FIM = VALOR_NUM(IND99)

            End If
        Else
            PARTE_FIM = Xdec(VARI1)

            If yCalc = False Then Exit Function

        End If

        ' The third argument is passed to Mid as a length, so both it and the start must be at
        ' least 1.
        If PARTE_INICIO < 1 Or PARTE_FIM < 1 Then
            A = errado(53, "", i) 'STRING DO VALOR DE RESULTADO INSUFICIENTE  
            Exit Function
        End If

        '--------------------------------------------------------------------------------

        A = localiza_variavel(VARIA99)

        If yCalc = False Then Exit Function

        IND99 = XINDVAR

        ' The text taken from must be a character variable (XTIPOVAR 2).
        If IND99 = 0 Or XTIPOVAR <> 2 Then
            A = errado(35, VARIA99, i)
            Exit Function
        End If

        If XINDARRANJO > 0 Then 'ARRANJO

            ' The piece must fit inside the source text. With "ABCDE" (length 5), start 2 and
            ' length 4 give 6, within 6, and yield "BCDE"; start 3 and length 4 give 7 and are
            ' refused with error 53.
            If PARTE_INICIO + PARTE_FIM > Len(VALOR_ARRANJO_CHAR(IND99, XINDARRANJO)) + 1 Then
                A = errado(53, VARIA99, i) 'STRING DO VALOR DE RESULTADO INSUFICIENTE
                Exit Function
            End If

            ' The result goes to the target chosen before the call through IND9 and ARRANJO9, not
            ' to the source variable located here.
            If ARRANJO9 > 0 Then
                VALOR_ARRANJO_CHAR(IND9, ARRANJO9) = Mid(VALOR_ARRANJO_CHAR(IND99, XINDARRANJO), PARTE_INICIO, PARTE_FIM)
            Else
                VALOR_CHAR(IND9) = Mid(VALOR_ARRANJO_CHAR(IND99, XINDARRANJO), PARTE_INICIO, PARTE_FIM)
            End If

        Else 'SIMPLES
            If PARTE_INICIO + PARTE_FIM > Len(VALOR_CHAR(IND99)) + 1 Then
                A = errado(53, VARIA99, i) 'STRING DO VALOR DE RESULTADO INSUFICIENTE
                Exit Function
            End If


            If ARRANJO9 > 0 Then
                VALOR_ARRANJO_CHAR(IND9, ARRANJO9) = Mid(VALOR_CHAR(IND99), PARTE_INICIO, PARTE_FIM)
            Else
                VALOR_CHAR(IND9) = Mid(VALOR_CHAR(IND99), PARTE_INICIO, PARTE_FIM)
            End If
        End If

        Exit Function
L0:

        A = errado(69, "", i)

    End Function

    Public Function funcaoCorXY()


        On Error GoTo L17

        yCalc = True
        'CorXY(XA, YA)
        'CorXY(XA, YA)
        'CorXY(XA, YA)

        If TIPO9 = 1 Then 'tipo numerico def. ação
            A = errado(18, "", i) 'function não é um parametro nesta fase
            Exit Function  'function não é um parametro nesta fase
        End If

        VAR_AUX = Trim(Mid(EXPR9, 8, Len(EXPR9) - 7))

        P9 = InStr(1, VAR_AUX, ",") 'localiza a virgula que separa o texto da variável da posição inicial da string
        If P9 = 0 Then
            A = errado(13, "", i) 'parentesis ou virgula sem resposta
            Exit Function
        End If

        VARI1 = Trim(Strings.Left(VAR_AUX, P9 - 1))

        ' Here a leading "-", "." or "/" counts as the start of a number, so negative coordinates
        ' can be written as literals, unlike in funcaoparte.
        If Asc(Strings.Left(VARI1, 1)) < 45 Or Asc(Strings.Left(VARI1, 1)) > 57 Then 'NÂO NUMERICO OU NEGATIVO, SE POSITIVO OU NEGATIVO ASC =45
            A = localiza_variavel(VARI1)

            If yCalc = False Then Exit Function

            IND99 = XINDVAR

            If IND99 = 0 Or XTIPOVAR <> 1 Then
                A = errado(35, VARI1, i)
                Exit Function
            End If

            If XINDARRANJO > 0 Then 'ARRANJO
                PARTE_INICIO = VALOR_ARRANJO_NUM(IND99, XINDARRANJO)
            Else
                PARTE_INICIO = VALOR_NUM(IND99)
            End If

        Else

            PARTE_INICIO = Xdec(VARI1)
            If yCalc = False Then Exit Function

        End If


        VAR_AUX = Strings.Right(VAR_AUX, Len(VAR_AUX) - P9)
        VARI1 = Trim(VAR_AUX)


        If Asc(Strings.Left(VARI1, 1)) < 45 Or Asc(Strings.Left(VARI1, 1)) > 57 Then 'SE POSITIVO OU NEGATIVO
            A = localiza_variavel(VARI1)

            If yCalc = False Then Exit Function

            IND99 = XINDVAR

            If IND99 = 0 Or XTIPOVAR <> 1 Then
                A = errado(35, VARI1, i)
                Exit Function
            End If

            If XINDARRANJO > 0 Then 'ARRANJO
                PARTE_FIM = VALOR_ARRANJO_NUM(IND99, XINDARRANJO)
            Else
                PARTE_FIM = VALOR_NUM(IND99)

            End If
        Else
            PARTE_FIM = Xdec(VARI1)

            If yCalc = False Then Exit Function

        End If

        '--------------------------------------------------------------------------------

        ' Get the color of the pixel at (X_aux, Y_aux)

        X_aux = XCENTRO + PARTE_INICIO * ((XMAX - XCENTRO) / Xescala)
        ' Screen y grows downwards, so y is subtracted to put positive values above the centre.
        ' With XCENTRO 200, XMAX 400 and Xescala 10 there are 20 pixels per unit, so x = 3 lands
        ' on pixel 260.
        Y_aux = YCENTRO - PARTE_FIM * ((YMAX - YCENTRO) / Yescala)

        ' A point outside the bitmap makes GetPixel throw, which lands in L17 and reports error
        ' 69.
        Dim palette As Color = Gbitmap.GetPixel(X_aux, Y_aux)
        ' Colours are compared by ARGB value because a Color read back from the bitmap carries no
        ' name, so comparing it directly with a named Color such as Color.Black would not match
        ' even when the channels agree.
        Select Case palette.ToArgb()
            Case Color.Black.ToArgb()
                cor_do_ponto = "preto"
            Case Color.Blue.ToArgb()
                cor_do_ponto = "azul"
            Case Color.Green.ToArgb()
                cor_do_ponto = "verde"
            Case Color.LimeGreen.ToArgb()
                cor_do_ponto = "verde+"
            Case Color.Red.ToArgb()
                cor_do_ponto = "vermelho"
            Case Color.Magenta.ToArgb()
                cor_do_ponto = "violeta"
            Case Color.Yellow.ToArgb()
                cor_do_ponto = "amarelo"
            Case Color.Gainsboro.ToArgb()
                cor_do_ponto = "prata"
            Case Color.Gray.ToArgb()
                cor_do_ponto = "cinza"
            Case Color.SkyBlue.ToArgb()
                cor_do_ponto = "celeste"
            Case Color.Lime.ToArgb()
                cor_do_ponto = "lima"
            Case Color.LightSeaGreen.ToArgb()
                cor_do_ponto = "ciano"
            Case Color.Orange.ToArgb()
                cor_do_ponto = "laranja"
            Case Color.Pink.ToArgb()
                cor_do_ponto = "rosa"
            Case Color.Gold.ToArgb()
                cor_do_ponto = "ouro"
            Case Color.White.ToArgb()
                cor_do_ponto = "branco"
            Case Else
                ' A colour with no name gives "", not the colour of an earlier call.
                cor_do_ponto = ""
        End Select

        If XINDARRANJO > 0 Then 'ARRANJO
            If ARRANJO9 > 0 Then
                VALOR_ARRANJO_CHAR(IND9, ARRANJO9) = cor_do_ponto
            Else
                VALOR_CHAR(IND9) = cor_do_ponto
            End If
        Else
            If ARRANJO9 > 0 Then
                VALOR_ARRANJO_CHAR(IND9, ARRANJO9) = cor_do_ponto
            Else
                VALOR_CHAR(IND9) = cor_do_ponto
            End If
        End If

        Exit Function
L17:


        A = errado(69, "", i)

    End Function

    Public Function funcaotamanho()

        On Error GoTo L0

        yCalc = True

        If TIPO9 = 2 Then 'tipo character def. ação
            A = errado(18, "", i) 'function não é um parametro nesta fase
            Exit Function  'function não é um parametro nesta fase
        End If


        P9 = InStr(1, EXPR9, ")")
        If P9 = 0 Then
            A = errado(52, "", i) 'ERRO DE FOMATO
            Exit Function
        End If

        ' Keeps characters 9 to Len - 1; "tamanho(NOME)" (length 13) leaves "NOME".
        VARIA99 = Trim(Mid(EXPR9, 9, Len(EXPR9) - 9))
        IND99 = 0

        A = localiza_variavel(VARIA99)
        If yCalc = False Then Exit Function


        ' Only numeric variables are refused; any other type is measured as text.
        If XTIPOVAR = 1 Then
            A = errado(35, VARIA99, i)
            Exit Function
        End If

        If XINDARRANJO > 0 Then 'ARRANJO
            If ARRANJO9 > 0 Then
                VALOR_ARRANJO_NUM(IND9, ARRANJO9) = Len(VALOR_ARRANJO_CHAR(XINDVAR, XINDARRANJO))
            Else
                VALOR_NUM(IND9) = Len(VALOR_ARRANJO_CHAR(XINDVAR, XINDARRANJO))
            End If
        Else
            If ARRANJO9 > 0 Then
                VALOR_ARRANJO_NUM(IND9, ARRANJO9) = Len(VALOR_CHAR(XINDVAR))
            Else
                VALOR_NUM(IND9) = Len(VALOR_CHAR(XINDVAR))
            End If
        End If

        Exit Function
L0:

        A = errado(69, "", i)

    End Function

    Public Function funcaorandomico()

        yCalc = True

        If TIPO9 = 2 Then 'tipo character def. ação
            A = errado(18, "", i) 'function não é um parametro nesta fase
            Exit Function  'function não é um parametro nesta fase
        End If

        P9 = InStr(1, EXPR9, ")")
        If P9 = 0 Then
            A = errado(52, "", i) 'ERRO DE FOMATO
            Exit Function
        End If

        ' Keeps characters 11 to Len - 1; "randomico(6)" (length 12) leaves "6".
        PX9 = Trim(Mid(EXPR9, 11, Len(EXPR9) - 11))

        ' This check keeps Asc from failing on an empty argument, since this function has no On
        ' Error handler.
        If PX9 = "" Then
            A = errado(25, "", i)
            Exit Function
        End If

        ' A first character above code 64 is read as a variable name; anything else goes through
        ' Val, which stops at the first character it cannot read.
        If Asc(PX9) > 64 Then 'VARIAVEL ALFANUNERICA

            A = localiza_variavel(PX9)

            If XTIPOVAR <> 1 Then
                A = errado(29, PX9, i)     'PARAMETRO DE POSIÇÃO CONSTANTE, VARIAVEL OU ARRANJO DEVE SER NUMERICO
            Else
                If ARRANJO9 > 0 Then 'solicitação de atribuição de variavel
                    If XINDARRANJO > 0 Then 'ARRANJO
                        VALOR_ARRANJO_NUM(IND9, ARRANJO9) = Int(VALOR_ARRANJO_NUM(XINDVAR, XINDARRANJO) * (Rnd()) + 1)
                    Else
                        VALOR_ARRANJO_NUM(IND9, ARRANJO9) = Int(VALOR_NUM(XINDVAR) * (Rnd()) + 1)
                    End If
                Else
                    If XINDARRANJO > 0 Then 'ARRANJO
                        VALOR_NUM(IND9) = Int(VALOR_ARRANJO_NUM(XINDVAR, XINDARRANJO) * (Rnd()) + 1)
                    Else
                        VALOR_NUM(IND9) = Int(VALOR_NUM(XINDVAR) * (Rnd()) + 1)
                    End If
                End If
            End If

        Else

            P9 = Val(PX9)

            If ARRANJO9 > 0 Then 'solicitação de atribuição de variavel
                ' Rnd returns a value from 0 up to but not including 1, so this gives a whole
                ' number from 1 to P9 for a positive whole P9: with 6 it is 1 to 6, and with 0 it
                ' is always 1.
                VALOR_ARRANJO_NUM(IND9, ARRANJO9) = Int(P9 * (Rnd()) + 1)
            Else
                VALOR_NUM(IND9) = Int(P9 * (Rnd()) + 1)
            End If

        End If

    End Function


    Public Function calculo(ByVal ENTRE)

        'Function calculo() and (VB Script) must be used
        'if VB Script is available.

        On Error GoTo L0

        yCalc = True


        ' A bare decimal after a minus gets a leading zero, so "-.5" becomes "-0.5" before the
        ' sign rules below.
        ENTRE = Replace(ENTRE, "-.", "-0.")

        '--------------------------------
        ENTRE = Replace(ENTRE, "--", "+")
        ' This runs after the "--" replacement so that three signs in a row collapse fully:
        ' "3---2" becomes "3+-2" and then "3-2".
        ENTRE = Replace(ENTRE, "+-", "-")
        ENTRE = Replace(ENTRE, "-+", "-")

        ' The spaces keep MOD apart from its operands, as in "7%2" becoming "7 MOD 2".
        ENTRE = Replace(ENTRE, "%", " MOD ")
        ' Replace is case sensitive here, so only the upper-case word DIV becomes VBScript integer
        ' division.
        ENTRE = Replace(ENTRE, "DIV", "\")

        '------------------------------------

        EXPRESSAO = Trim(ENTRE)

        ' ScriptControl is a 32-bit COM component, so this works only when the process runs as
        ' 32-bit.
        Dim sc As New MSScriptControl.ScriptControl

        sc.UseSafeSubset = True
        sc.Language = "VBScript"

        ' A syntax error or a division by zero in the expression jumps to L0, and the caller then
        ' gets Nothing back after error 69 is reported.
        Return sc.Eval(ENTRE)

L0:

        A = errado(69, "", i)

    End Function

End Class
