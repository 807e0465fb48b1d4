' Declares numeric and character arrays and carries out the text operations of a small language
' whose type words are Portuguese: concatenation with &, conversion between text and number, and
' today's date. The methods take no parameters and share form fields instead. The caller puts the
' statement in EXPR9, the target's type in TIPO9 and its slot in IND9 and ARRANJO9, and results
' land in the VALOR_NUM, VALOR_CHAR and VALOR_ARRANJO_* tables. Source variables are found by
' localiza_variavel, which answers through XTIPOVAR, XINDVAR, XINDARRANJO and yCalc. Each failure
' calls errado with a code and the current line i, and the method then stops.
Partial Public Class FrmTela1
    Inherits System.Windows.Forms.Form

    Public Function Declare_Arranjo()

        ' Drops the first eight characters of the statement before the rest is parsed.
        EXPR9 = Trim(Strings.Right(EXPR9, Len(EXPR9) - 8))

        If Len(EXPR9) < 10 Then

            A = errado(5, "", i)

        Else 'tem no minimo 10 caracteres,compreende/var/localcoluna

            ' The type word is read from the end, and each branch cuts exactly its own length.
            ' Numeric spellings give TIPO9 1 and character spellings give 2. "CARACTERES" fails
            ' the 9- and 8-character tests, because it ends in "ARACTERES" and "RACTERES", so it
            ' reaches its own branch.
            If Strings.Right(EXPR9, 8) = "NUMERICO" Or Strings.Right(EXPR9, 8) = "NUMERICA" Or
                    Strings.Right(EXPR9, 8) = "NUMÉRICO" Or Strings.Right(EXPR9, 8) = "NUMÉRICA" Then

                TIPO9 = 1
                EXPR9 = Trim(Strings.Left(EXPR9, Len(EXPR9) - 8))

            ElseIf Strings.Right(EXPR9, 9) = "NUMERICOS" Or Strings.Right(EXPR9, 9) = "NUMERICAS" Or
                       Strings.Right(EXPR9, 9) = "NUMÉRICOS" Or Strings.Right(EXPR9, 9) = "NUMÉRICAS" Then 'tipo variavel
                TIPO9 = 1
                EXPR9 = Trim(Strings.Left(EXPR9, Len(EXPR9) - 9))

            ElseIf Strings.Right(EXPR9, 9) = "CARACTERE" Then
                TIPO9 = 2
                EXPR9 = Trim(Strings.Left(EXPR9, Len(EXPR9) - 9))

            ElseIf Strings.Right(EXPR9, 8) = "CARACTER" Then
                TIPO9 = 2
                EXPR9 = Trim(Strings.Left(EXPR9, Len(EXPR9) - 8))

            ElseIf Strings.Right(EXPR9, 10) = "CARACTERES" Then
                TIPO9 = 2
                EXPR9 = Trim(Strings.Left(EXPR9, Len(EXPR9) - 10))
            Else 'não achou tipo
                ' An unknown type word jumps straight to the end, skipping every later check.
                A = errado(6, "", i)
                GoTo xErro

            End If

            EXPR9 = tira_espaco(EXPR9)
            If EXPR9 = "" Then
                A = errado(7, "", i)

            Else

                ' Example: "NOTAS[5]" gives P9 6 and P99 8, so Mid(EXPR9, 7, 1) is "5" and I99 is
                ' 5.
                P9 = InStr(1, EXPR9, "[")
                If P9 = 0 Then
                    A = errado(6, "", i)

                Else

                    P99 = InStr(1, EXPR9, "]")
                    If P99 = 0 Then
                        A = errado(6, "", i)

                    Else

                        I99 = Xdec(Mid(EXPR9, P9 + 1, P99 - P9 - 1))
                        ' Sizes outside 1..100 give error 72. An empty or non-numeric size becomes
                        ' 0 in Xdec and also lands here.
                        If I99 < 1 Or I99 > 100 Then
                            A = errado(72, "", i)

                        Else

                            ' The name is everything left of "[", and verifica_var must accept it.
                            EXPR9 = Strings.Left(EXPR9, P9 - 1)

                            If Not verifica_var(EXPR9) Then
                                A = errado(8, EXPR9, i)

                            Else 'tudo certo manda para declaraçao de variavel

                                ' The counter gives the 1-based slot that holds the name and size.
                                ' Numeric arrays may number up to 10 and character arrays up to 5,
                                ' and going past either limit gives error 71.
                                If TIPO9 = 1 Then
                                    QTDE_ARRANJO_NUM = QTDE_ARRANJO_NUM + 1
                                    If QTDE_ARRANJO_NUM > 10 Then
                                        A = errado(71, "", i)

                                    Else

                                        NOME_ARRANJO_NUM(QTDE_ARRANJO_NUM) = EXPR9
                                        DIMENSAO_ARRANJO_NUM(QTDE_ARRANJO_NUM) = I99

                                    End If

                                Else
                                    QTDE_ARRANJO_CHAR = QTDE_ARRANJO_CHAR + 1
                                    If QTDE_ARRANJO_CHAR > 5 Then
                                        A = errado(71, "", i)

                                    Else
                                        NOME_ARRANJO_CHAR(QTDE_ARRANJO_CHAR) = EXPR9
                                        DIMENSAO_ARRANJO_CHAR(QTDE_ARRANJO_CHAR) = I99

                                    End If

                                End If

                            End If

                        End If

                    End If

                End If

            End If

        End If
xErro:
    End Function

    ''' <summary>
    ''' Turns text into a Decimal, accepting a leading dot or comma and either decimal separator.
    ''' </summary>
    Public Function Xdec(EXPR4)

        On Error GoTo L0

        EXPR4 = Trim(EXPR4)
        If EXPR4 = "" Then EXPR4 = "0"

        ' "-.5" becomes "-0.5", while ".5" and ",5" gain a leading zero.
        If Strings.Left(EXPR4, 2) = "-." Then
            EXPR4 = "-0." & Mid(EXPR4, 3, Len(EXPR4) - 2)

        End If

        If Strings.Left(EXPR4, 1) = "." Then
            EXPR4 = "0" + EXPR4

        End If

        If Strings.Left(EXPR4, 1) = "," Then
            EXPR4 = "0" + EXPR4

        End If

        ' Probes the culture. Converting "5.5" reads 5.5 where the dot is the decimal separator
        ' and 55 where it is a group separator. The input is then rewritten to whichever separator
        ' CDec will accept.
        Veri = "5.5"
        If Veri < 55D Then
            EXPR4 = Replace(EXPR4, ",", ".")

        Else
            EXPR4 = Replace(EXPR4, ".", ",")

        End If

        ' Text that does not start with a digit or a sign becomes 0, so "abc" returns 0 instead of
        ' failing.
        If (Asc(EXPR4) > 57 Or Asc(EXPR4) < 48) And
                            Strings.Left(EXPR4, 1) <> "-" And Strings.Left(EXPR4, 1) <> "+" Then

            EXPR4 = "0"
        End If

        Return CDec(EXPR4)

' A conversion failure such as "12x" reports error 69, and the untyped function returns Nothing.
L0:
        A = errado(69, "", i) 'erro na variável xvar

    End Function

    Public Function operacao_concatena()

        On Error GoTo L0

        ' yCalc is reset so that a failed lookup in localiza_variavel can be seen afterwards.
        yCalc = True

        If TIPO9 = 1 Then
            A = errado(35, VARIA9, i)

            Exit Function

        End If

        VAR_AUX = ""
        For I99 = 1 To 10
            PAR9(I99) = ""

        Next
        IND99 = 0
        EXPR99 = tira_espaco(EXPR9)

        FLAG = 1

        ' The expression is split at every "&" outside quotes into PAR9 slots.
        Do While FLAG

            P9 = InStr_Fora_Aspas(EXPR99, "&")

            If P9 = 0 Then
                FLAG = 0

            Else
                IND99 = IND99 + 1

                PAR9(IND99) = Strings.Left(EXPR99, P9 - 1)
                EXPR99 = Mid(EXPR99, P9 + 1, Len(EXPR99) - P9)

            End If

        Loop

        ' The text after the last & is counted too, and more than ten pieces give error 10.
        IND99 = IND99 + 1
        If IND99 > 10 Then
            A = errado(10, "", i)

            Exit Function

        End If
        PAR9(IND99) = EXPR99

        ' VB evaluates the For bound once, so resetting IND99 inside the loop does not shorten it.
        For I9 = 1 To IND99

            EXPR9 = PAR9(I9)

            P9 = InStr(1, EXPR9, Chr(34))
            ' A piece that opens with a quote must also close with one, or error 11 follows. Only
            ' its inner text is appended, so "AB" adds AB.
            If Strings.Left(EXPR9, 1) = Chr(34) Then

                If Strings.Right(EXPR9, 1) <> Chr(34) Then
                    A = errado(11, "", i)

                    Exit Function

                End If

                EXPR9 = Mid(EXPR9, 2, Len(EXPR9) - 2)
                VAR_AUX = VAR_AUX & EXPR9

            Else

                ' Any other piece is an upper-cased variable name. XINDARRANJO picks an array
                ' element or a plain variable, and numeric sources are rejected.
                EXPR9 = UCase(EXPR9)
                VARIA99 = Trim(EXPR9)
                IND99 = 0
                A = localiza_variavel(VARIA99)

                If yCalc = False Then

                    Exit Function

                End If

                If XTIPOVAR = 1 Then 'numérico
                    A = errado(35, VARIA99, i)

                    Exit Function

                Else

                    If XINDARRANJO > 0 Then
                        VAR_AUX = VAR_AUX + VALOR_ARRANJO_CHAR(XINDVAR, XINDARRANJO)

                    Else
                        VAR_AUX = VAR_AUX + VALOR_CHAR(XINDVAR)

                    End If

                End If

            End If

        Next I9

        ' The target is written only after every piece succeeds, so an error leaves it unchanged.
        If ARRANJO9 > 0 Then
            VALOR_ARRANJO_CHAR(IND9, ARRANJO9) = VAR_AUX
        Else
            VALOR_CHAR(IND9) = VAR_AUX
        End If

        Exit Function
L0:
        A = errado(69, "", i) 'erro na variável xvar

    End Function

    ''' <summary>
    ''' Turns a character variable into a number stored in the numeric target.
    ''' </summary>
    Public Function funcaovalor()

        On Error GoTo L0

        yCalc = True

        If TIPO9 = 2 Then
            A = errado(18, "", i)

            Exit Function

        End If

        ' This only checks that a ")" exists somewhere in the expression.
        P9 = InStr(1, EXPR9, ")")
        If P9 = 0 Then
            A = errado(52, "", i)

            Exit Function

        End If

        ' The argument runs from character 7 to the last-but-one, which drops a six-character
        ' prefix and the closing character. For "ABCDE(X)" this is Mid(EXPR9, 7, 1), which is "X".
        VARIA99 = Trim(Mid(EXPR9, 7, Len(EXPR9) - 7))
        IND99 = 0

        A = localiza_variavel(VARIA99)

        If yCalc = False Then

            Exit Function

        End If

        If XTIPOVAR = 1 Then '---- numerico
            A = errado(35, VARIA99, i)

            Exit Function

        Else

            If XINDARRANJO > 0 Then

                If ARRANJO9 > 0 Then
                    ' Going through Xdec makes "3,5" and "3.5" both give 3.5 whatever the culture.
                    VALOR_ARRANJO_NUM(IND9, ARRANJO9) = Xdec(VALOR_ARRANJO_CHAR(XINDVAR, XINDARRANJO))
                Else
                    VALOR_NUM(IND9) = Xdec(VALOR_ARRANJO_CHAR(XINDVAR, XINDARRANJO))
                End If

            Else

                If ARRANJO9 > 0 Then
                    VALOR_ARRANJO_NUM(IND9, ARRANJO9) = Xdec(VALOR_CHAR(XINDVAR))

                Else
                    VALOR_NUM(IND9) = Xdec(VALOR_CHAR(XINDVAR))

                End If

            End If

        End If

        Exit Function
L0:
        A = errado(69, "", i) 'erro na variável xvar

    End Function

    ''' <summary>
    ''' The reverse of funcaovalor: it takes a numeric variable and writes its text form into a
    ''' character target.
    ''' </summary>
    Public Function funcaotexto()

        On Error GoTo L0

        yCalc = True
        If TIPO9 = 1 Then
            A = errado(18, "", i)

            Exit Function

        End If

        P9 = InStr(1, EXPR9, ")")
        If P9 = 0 Then
            A = errado(52, "", i)

            Exit Function

        End If

        VARIA99 = Trim(Mid(EXPR9, 7, Len(EXPR9) - 7))
        IND99 = 0

        A = localiza_variavel(VARIA99)

        If yCalc = False Then

            Exit Function

        End If

        ' The source must be numeric, and a character source gives error 35.
        If XTIPOVAR = 2 Then  '-------- caractere
            A = errado(35, VARIA99, i)

            Exit Function

        Else
            If XINDARRANJO > 0 Then

                If ARRANJO9 > 0 Then
                    ' Str puts a leading space before positive numbers and always writes a dot as
                    ' the decimal separator. Trim removes the space, so 3.5 becomes "3.5".
                    VALOR_ARRANJO_CHAR(IND9, ARRANJO9) = Trim(Str(VALOR_ARRANJO_NUM(XINDVAR, XINDARRANJO)))

                Else
                    VALOR_CHAR(IND9) = Trim(Str(VALOR_ARRANJO_NUM(XINDVAR, XINDARRANJO)))

                End If

            Else

                If ARRANJO9 > 0 Then
                    VALOR_ARRANJO_CHAR(IND9, ARRANJO9) = Trim(Str(VALOR_NUM(XINDVAR)))

                Else
                    VALOR_CHAR(IND9) = Trim(Str(VALOR_NUM(XINDVAR)))

                End If

            End If
        End If

        Exit Function
L0:
        A = errado(69, "", i) 'erro na variável xvar

    End Function

    ''' <summary>
    ''' Writes today's date into a character target and has no error handler.
    ''' </summary>
    Public Function funcaohoje()

        yCalc = True
        If TIPO9 = 1 Then
            A = errado(18, "", i)

            Exit Function

        End If

        If ARRANJO9 > 0 Then
            ' The pattern gives a two-digit day and month and a four-digit year, and the slashes
            ' follow the culture's date separator.
            VALOR_ARRANJO_CHAR(IND9, ARRANJO9) = Format(Now, "dd/MM/yyyy")

        Else
            VALOR_CHAR(IND9) = Format(Now, "dd/MM/yyyy")

        End If

    End Function


End Class
