Partial Public Class FrmTela1
    Inherits Form

    Private Function SE()
        ' yCalc is reset to True first so that a False left by an earlier statement does not stop
        ' this one; each later "If yCalc = False Then Exit Function" then reacts only to failures
        ' raised during this call.
        yCalc = True
        DECLS = 2
        P9 = 0
        ' The keyword is searched without and then with the tilde; InStr returns 0 when it is
        ' absent, so the second search runs only after the first misses, and error 14 follows if
        ' neither is found.
        P9 = InStr(1, EXPR9, "ENTAO")
        If P9 = 0 Then
            P9 = InStr(1, EXPR9, "ENTÃO")
        End If
        If P9 = 0 Then A = errado(14, "", i) : Exit Function
        ' Only the text before the keyword is the condition. For "X>1 ENTAO", P9 = 5, Left keeps
        ' "X>1 " and Trim leaves "X>1".
        EXPR99 = Trim(Strings.Left(EXPR9, P9 - 1))
        ' op_logico records the joining word: 0 for a single comparison, 1 for E, 2 for OU; the
        ' evaluation at the end branches on it.
        op_logico = 0
        ' Only one logical operator is supported, and " E " is searched first, so a line
        ' containing both splits at the first " E ". The spaces on both sides stop names that
        ' contain an E from matching, and an " E " inside quotes is text, not the operator.
        P9 = InStr_Fora_Aspas(EXPR99, " E ")
        If P9 <> 0 Then
            op_logico = 1
            EXPR9 = Strings.Left(EXPR99, P9 - 1)
            ' P9 points at the space before E, so the three-character separator ends at P9 + 2 and
            ' the right half has Len - P9 - 2 characters. For "A=1 E B=2" (length 9, P9 = 4) this
            ' keeps "B=2".
            EXPR9A = Strings.Right(EXPR99, (Len(EXPR99) - P9) - 2)
            EXPR9 = tira_espaco(EXPR9)
            EXPR9A = tira_espaco(EXPR9A)
        Else
            P9 = InStr_Fora_Aspas(EXPR99, " OU ")
            If P9 <> 0 Then
                op_logico = 2
                EXPR9 = Strings.Left(EXPR99, P9 - 1)
                ' The same split for the four-character " OU " drops one more character: "A=1 OU
                ' B=2" (length 10, P9 = 4) keeps 10 - 4 - 3 = 3 characters, "B=2".
                EXPR9A = Strings.Right(EXPR99, (Len(EXPR99) - P9) - 3)
                EXPR9 = tira_espaco(EXPR9)
                EXPR9A = tira_espaco(EXPR9A)
            Else
                ' With no logical operator the whole condition is the single comparison, and
                ' EXPR9A is not read afterwards because op_logico stays 0.
                EXPR9 = tira_espaco(EXPR99)
            End If
        End If
        ' These fields are shared, and the term and operator fields are built by appending
        ' characters, so they must be emptied here or text from the previous SE would be prefixed
        ' to this call's operands.
        TERMO1 = ""
        TERMO2 = ""
        OP1 = ""
        TERMO = ""
        TERMOA = ""
        OP2 = ""
        EXPR99 = ""
        ' Scans for the first comparison character. Everything before it becomes TERMO1, and the
        ' rest, starting at that character, is kept in EXPR99. Setting I99 to Len(EXPR9) ends the
        ' loop right after the match.
        For I99 = 1 To Len(EXPR9)
            X99 = Mid(EXPR9, I99, 1)
            If X99 = "=" Or X99 = "#" Or X99 = "<" Or X99 = ">" Then
                EXPR99 = Strings.Right(EXPR9, (Len(EXPR9) - I99) + 1)
                I99 = Len(EXPR9)
            Else
                TERMO1 = TERMO1 + X99
            End If
        Next
        ' A condition with no comparison character at all, such as "X", gives error 15.
        If EXPR99 = "" Then
            A = errado(15, "", i)
            Exit Function
        Else
            EXPR9 = EXPR99
            EXPR99 = ""
            ' The second scan collects the run of comparison characters into OP1 and stops at the
            ' first other character, which starts the right operand. For example ">=10" gives OP1
            ' = ">=" and TERMO2 = "10".
            For I99 = 1 To Len(EXPR9)
                X99 = Mid(EXPR9, I99, 1)
                If X99 <> "=" And X99 <> "#" And X99 <> "<" And X99 <> ">" Then
                    EXPR99 = Strings.Right(EXPR9, (Len(EXPR9) - I99) + 1)
                    I99 = Len(EXPR9)
                Else
                    OP1 = OP1 + X99
                End If
            Next
            ' An operator with nothing after it, as in "X=", leaves EXPR99 empty and gives error
            ' 16.
            If EXPR99 = "" Then
                A = errado(16, "", i)
                Exit Function
            Else
                TERMO2 = EXPR99
                ' A leading double quote makes the left operand a string literal. The length check
                ' rejects a lone quote, whose first and last character are the same quote, and Mid
                ' then strips both quotes from the text.
                If Strings.Left(TERMO1, 1) = Chr(34) Then
                    If Strings.Right(TERMO1, 1) <> Chr(34) Or Len(TERMO1) < 2 Then
                        A = errado(17, "", i)
                        Exit Function
                    Else
                        TIPOSE = 2
                        CAR_SE1 = Mid(TERMO1, 2, Len(TERMO1) - 2)
                    End If
                Else
                    TERMO1 = FuCase(TERMO1)
                    ' Any arithmetic sign, parenthesis or MOD/DIV word sends the term to
                    ' avaliacao, so an expression operand is always treated as numeric (TIPOSE =
                    ' 1).
                    If InStr(1, TERMO1, "(") > 0 Or InStr(1, TERMO1, "+") > 0 Or InStr(1, TERMO1, "-") > 0 Or InStr(1, TERMO1, "/") > 0 Or InStr(1, TERMO1, "*") > 0 Or InStr(1, TERMO1, "^") > 0 Or InStr(1, TERMO1, "%") Or InStr(1, TERMO1, "\") Or InStr(1, TERMO1, " MOD ") Or InStr(1, TERMO1, " DIV ") > 0 Then
                        NUM_SE1 = avaliacao(TERMO1)
                        If yCalc = False Then Exit Function
                        TIPOSE = 1
                    Else
                        ' An empty left term ("SE = 5 ENTAO") is a missing operand.
                        If TERMO1 = "" Then A = errado(16, "", i) : Exit Function
                        ' A first character with an ASCII code from 48 to 57, a digit, marks a
                        ' numeric literal read through Xdec. Anything else is taken as a variable
                        ' name.
                        If Asc(Strings.Left(TERMO1, 1)) > 47 And Asc(Strings.Left(TERMO1, 1)) < 58 Then
                            TIPOSE = 1
                            NUM_SE1 = Xdec(TERMO1)
                            If yCalc = False Then Exit Function
                        Else
                            TIPO9 = 0
                            VARIA9 = TERMO1
                            ' localiza_variavel reports through XTIPOVAR, XINDARRANJO and XINDVAR,
                            ' which are copied out at once. A type of 0 means no variable matched
                            ' (error 32 with the name), 1 means numeric and any other value a
                            ' string, and a positive XINDARRANJO selects the array form of the
                            ' value lookup.
                            A = localiza_variavel(VARIA9)
                            If yCalc = False Then Exit Function
                            TIPO9 = XTIPOVAR
                            ARRANJO9 = XINDARRANJO
                            IND9 = XINDVAR
                            If TIPO9 = 0 Then A = errado(32, VARIA9, i) : Exit Function
                            If TIPO9 = 1 Then
                                TIPOSE = 1
                                If ARRANJO9 > 0 Then
                                    NUM_SE1 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                                Else
                                    NUM_SE1 = VALOR_NUM(IND9)
                                End If
                            Else
                                TIPOSE = 2
                                If ARRANJO9 > 0 Then
                                    CAR_SE1 = VALOR_ARRANJO_CHAR(IND9, ARRANJO9)
                                Else
                                    CAR_SE1 = VALOR_CHAR(IND9)
                                End If
                            End If
                        End If
                    End If
                End If
                ' The right operand goes through the same classification, but each branch also
                ' checks it against TIPOSE. A string on one side and a number on the other gives
                ' error 18, e.g. comparing a numeric variable with a quoted literal.
                If Strings.Left(TERMO2, 1) = Chr(34) Then
                    If Strings.Right(TERMO2, 1) <> Chr(34) Or Len(TERMO2) < 2 Then
                        A = errado(17, "", i)
                        Exit Function
                    Else
                        If TIPOSE <> 2 Then A = errado(18, "", i) : Exit Function
                        CAR_SE2 = Mid(TERMO2, 2, Len(TERMO2) - 2)
                    End If
                Else
                    TERMO2 = FuCase(TERMO2)
                    If InStr(1, TERMO2, "(") > 0 Or InStr(1, TERMO2, "+") > 0 Or InStr(1, TERMO2, "-") > 0 Or InStr(1, TERMO2, "/") > 0 Or InStr(1, TERMO2, "*") > 0 Or InStr(1, TERMO2, "^") > 0 Or InStr(1, TERMO2, "%") Or InStr(1, TERMO2, "\") Or InStr(1, TERMO2, " MOD ") Or InStr(1, TERMO2, " DIV ") > 0 Then
                        If TIPOSE <> 1 Then A = errado(18, "", i) : Exit Function
                        NUM_SE2 = avaliacao(TERMO2)
                        If yCalc = False Then Exit Function
                    Else
                        ' No empty check is needed here: reaching this point means EXPR99 was
                        ' non-empty and began with a character outside the comparison set.
                        If Asc(Strings.Left(TERMO2, 1)) > 47 And Asc(Strings.Left(TERMO2, 1)) < 58 Then
                            If TIPOSE <> 1 Then A = errado(18, "", i) : Exit Function
                            NUM_SE2 = Xdec(TERMO2)
                            If yCalc = False Then Exit Function
                        Else
                            VARIA9 = TERMO2
                            A = localiza_variavel(VARIA9)
                            If yCalc = False Then Exit Function
                            TIPO9 = XTIPOVAR
                            ARRANJO9 = XINDARRANJO
                            IND9 = XINDVAR
                            If TIPO9 = 0 Then A = errado(32, VARIA9, i) : Exit Function
                            If TIPO9 = 1 Then
                                If TIPOSE <> 1 Then A = errado(18, "", i) : Exit Function
                                If ARRANJO9 > 0 Then
                                    NUM_SE2 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                                Else
                                    NUM_SE2 = VALOR_NUM(IND9)
                                End If
                            Else
                                If TIPOSE <> 2 Then A = errado(18, "", i) : Exit Function
                                If ARRANJO9 > 0 Then
                                    CAR_SE2 = VALOR_ARRANJO_CHAR(IND9, ARRANJO9)
                                Else
                                    CAR_SE2 = VALOR_CHAR(IND9)
                                End If
                            End If
                        End If
                    End If
                End If
                ' The second comparison, taken from EXPR9A, repeats the same scan and
                ' classification into TERMO, OP2 and TERMOA, with its kind in TIPOSEA. The two
                ' halves may differ in kind, so a string comparison can be joined to a numeric
                ' one.
                If op_logico > 0 Then
                    EXPR99 = ""
                    For I99 = 1 To Len(EXPR9A)
                        X99 = Mid(EXPR9A, I99, 1)
                        If X99 = "=" Or X99 = "#" Or X99 = "<" Or X99 = ">" Then
                            EXPR99 = Strings.Right(EXPR9A, (Len(EXPR9A) - I99) + 1)
                            I99 = Len(EXPR9A)
                        Else
                            TERMO = TERMO + X99
                        End If
                    Next
                    If EXPR99 = "" Then
                        A = errado(15, "", i)
                        Exit Function
                    Else
                        EXPR9A = EXPR99
                        EXPR99 = ""
                        For I99 = 1 To Len(EXPR9A)
                            X99 = Mid(EXPR9A, I99, 1)
                            If X99 <> "=" And X99 <> "#" And X99 <> "<" And X99 <> ">" Then
                                EXPR99 = Strings.Right(EXPR9A, (Len(EXPR9A) - I99) + 1)
                                I99 = Len(EXPR9A)
                            Else
                                OP2 = OP2 + X99
                            End If
                        Next
                        If EXPR99 = "" Then
                            A = errado(16, "", i)
                            Exit Function
                        Else
                            TERMOA = EXPR99
                            If Strings.Left(TERMO, 1) = Chr(34) Then
                                If Strings.Right(TERMO, 1) <> Chr(34) Or Len(TERMO) < 2 Then
                                    A = errado(17, "", i)
                                    Exit Function
                                Else
                                    TIPOSEA = 2
                                    CAR_SE1A = Mid(TERMO, 2, Len(TERMO) - 2)
                                End If
                            Else
                                TERMO = FuCase(TERMO)
                                If InStr(1, TERMO, "(") > 0 Or InStr(1, TERMO, "+") > 0 Or InStr(1, TERMO, "-") > 0 Or InStr(1, TERMO, "/") > 0 Or InStr(1, TERMO, "*") > 0 Or InStr(1, TERMO, "^") > 0 Or InStr(1, TERMO, "%") Or InStr(1, TERMO, "\") Or InStr(1, TERMO, " MOD ") Or InStr(1, TERMO, " DIV ") > 0 Then
                                    NUM_SE1A = avaliacao(TERMO)
                                    If yCalc = False Then Exit Function
                                    TIPOSEA = 1
                                Else
                                    ' An empty left term in the second half, as in "A=1 E =2", is
                                    ' also a missing operand and gives error 16.
                                    If TERMO = "" Then A = errado(16, "", i) : Exit Function
                                    If Asc(Strings.Left(TERMO, 1)) > 47 And Asc(Strings.Left(TERMO, 1)) < 58 Then
                                        TIPOSEA = 1
                                        NUM_SE1A = Xdec(TERMO)
                                        If yCalc = False Then Exit Function
                                    Else
                                        VARIA9 = TERMO
                                        A = localiza_variavel(VARIA9)
                                        If yCalc = False Then Exit Function
                                        TIPO9 = XTIPOVAR
                                        ARRANJO9 = XINDARRANJO
                                        IND9 = XINDVAR
                                        If TIPO9 = 0 Then A = errado(32, VARIA9, i) : Exit Function
                                        If TIPO9 = 1 Then
                                            TIPOSEA = 1
                                            If ARRANJO9 > 0 Then
                                                NUM_SE1A = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                                            Else
                                                NUM_SE1A = VALOR_NUM(IND9)
                                            End If
                                        Else
                                            TIPOSEA = 2
                                            If ARRANJO9 > 0 Then
                                                CAR_SE1A = VALOR_ARRANJO_CHAR(IND9, ARRANJO9)
                                            Else
                                                CAR_SE1A = VALOR_CHAR(IND9)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Type agreement for this operand is checked against TIPOSEA, the kind of the
                    ' second comparison's own left operand, not against TIPOSE.
                    If Strings.Left(TERMOA, 1) = Chr(34) Then
                        If Strings.Right(TERMOA, 1) <> Chr(34) Or Len(TERMOA) < 2 Then
                            A = errado(17, "", i)
                            Exit Function
                        Else
                            If TIPOSEA <> 2 Then A = errado(18, "", i) : Exit Function
                            CAR_SE2A = Mid(TERMOA, 2, Len(TERMOA) - 2)
                        End If
                    Else
                        TERMOA = FuCase(TERMOA)
                        If InStr(1, TERMOA, "(") > 0 Or InStr(1, TERMOA, "+") > 0 Or InStr(1, TERMOA, "-") > 0 Or InStr(1, TERMOA, "/") > 0 Or InStr(1, TERMOA, "*") > 0 Or InStr(1, TERMOA, "^") > 0 Or InStr(1, TERMOA, "%") Or InStr(1, TERMOA, "\") Or InStr(1, TERMOA, " MOD ") Or InStr(1, TERMOA, " DIV ") > 0 Then
                            If TIPOSEA <> 1 Then A = errado(18, "", i) : Exit Function
                            NUM_SE2A = avaliacao(TERMOA)
                            If yCalc = False Then Exit Function
                        Else
                            If Asc(Strings.Left(TERMOA, 1)) > 47 And Asc(Strings.Left(TERMOA, 1)) < 58 Then
                                If TIPOSEA <> 1 Then A = errado(18, "", i) : Exit Function
                                NUM_SE2A = Xdec(TERMOA)
                                If yCalc = False Then Exit Function
                            Else
                                VARIA9 = TERMOA
                                A = localiza_variavel(VARIA9)
                                If yCalc = False Then Exit Function
                                TIPO9 = XTIPOVAR
                                ARRANJO9 = XINDARRANJO
                                IND9 = XINDVAR
                                If TIPO9 = 0 Then A = errado(32, VARIA9, i) : Exit Function
                                If TIPO9 = 1 Then
                                    If TIPOSEA <> 1 Then A = errado(18, "", i) : Exit Function
                                    If ARRANJO9 > 0 Then
                                        NUM_SE2A = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                                    Else
                                        NUM_SE2A = VALOR_NUM(IND9)
                                    End If
                                Else
                                    If TIPOSEA <> 2 Then A = errado(18, "", i) : Exit Function
                                    If ARRANJO9 > 0 Then
                                        CAR_SE2A = VALOR_ARRANJO_CHAR(IND9, ARRANJO9)
                                    Else
                                        CAR_SE2A = VALOR_CHAR(IND9)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' Finds the entry of N_SE that holds the current line i. Its index pairs this SE
                ' with the line stored in N_SENAO. The loop is cut short on the first match, and
                ' no match gives error 19.
                IND99 = 0
                For I99 = 1 To INDSE
                    If i = N_SE(I99) Then
                        IND99 = I99
                        I99 = INDSE
                    End If
                Next
                If IND99 = 0 Then A = errado(19, "", i) : Exit Function
                ' Operators are checked only after all operands are resolved, so an operand error
                ' is reported before an operator error. Only the six listed forms pass; others,
                ' such as "=<" or "==", give error 20 with the operator text.
                If op_logico = 0 Then
                    If OP1 <> "=" And OP1 <> "#" And OP1 <> "<" And OP1 <> ">" And OP1 <> "<=" And OP1 <> ">=" Then A = errado(20, OP1, i) : Exit Function
                    ' String operands on both sides are trimmed and passed through FuCase before
                    ' testelog, so surrounding spaces in a literal or variable do not affect the
                    ' comparison.
                    If TIPOSE = 2 Then
                        CAR_SE1 = FuCase(Trim(CAR_SE1))
                        CAR_SE2 = FuCase(Trim(CAR_SE2))
                        ' A false test moves i to the N_SENAO entry for this SE; a true test
                        ' leaves i unchanged.
                        If Not testelog(CAR_SE1, OP1, CAR_SE2) Then
                            i = N_SENAO(IND99)
                        End If
                    Else
                        If Not testelog(NUM_SE1, OP1, NUM_SE2) Then
                            i = N_SENAO(IND99)
                        End If
                    End If
                End If
                ' For E the condition fails when either comparison fails. With X = 5, "X>1 E X<3"
                ' has a false second test, so i is moved. VB's Or does not short-circuit, so
                ' testelog runs for both comparisons.
                If op_logico = 1 Then
                    If OP1 <> "=" And OP1 <> "#" And OP1 <> "<" And OP1 <> ">" And OP1 <> "<=" And OP1 <> ">=" Then A = errado(20, OP1, i) : Exit Function
                    If OP2 <> "=" And OP2 <> "#" And OP2 <> "<" And OP2 <> ">" And OP2 <> "<=" And OP2 <> ">=" Then A = errado(20, OP2, i) : Exit Function
                    ' The four branches below only pick the string or numeric testelog call for
                    ' each comparison according to TIPOSE and TIPOSEA; the jump rule is the same
                    ' in each.
                    If TIPOSE = 2 Then
                        CAR_SE1 = FuCase(Trim(CAR_SE1))
                        CAR_SE2 = FuCase(Trim(CAR_SE2))
                        If TIPOSEA = 2 Then
                            CAR_SE1A = FuCase(Trim(CAR_SE1A))
                            CAR_SE2A = FuCase(Trim(CAR_SE2A))
                            If Not testelog(CAR_SE1, OP1, CAR_SE2) Or Not testelog(CAR_SE1A, OP2, CAR_SE2A) Then
                                i = N_SENAO(IND99)
                            End If
                        Else
                            If Not testelog(CAR_SE1, OP1, CAR_SE2) Or Not testelog(NUM_SE1A, OP2, NUM_SE2A) Then
                                i = N_SENAO(IND99)
                            End If
                        End If
                    Else
                        If TIPOSEA = 2 Then
                            CAR_SE1A = FuCase(Trim(CAR_SE1A))
                            CAR_SE2A = FuCase(Trim(CAR_SE2A))
                            If Not testelog(NUM_SE1, OP1, NUM_SE2) Or Not testelog(CAR_SE1A, OP2, CAR_SE2A) Then
                                i = N_SENAO(IND99)
                            End If

                        Else
                            If Not testelog(NUM_SE1, OP1, NUM_SE2) Or Not testelog(NUM_SE1A, OP2, NUM_SE2A) Then
                                i = N_SENAO(IND99)
                            End If
                        End If
                    End If
                End If
                ' For OU the jump needs both comparisons to fail. With X = 5, "X>9 OU X<7" has a
                ' true second test, so the Not … And Not … test is False and i is kept.
                If op_logico = 2 Then
                    If OP1 <> "=" And OP1 <> "#" And OP1 <> "<" And OP1 <> ">" And OP1 <> "<=" And OP1 <> ">=" Then A = errado(20, OP1, i) : Exit Function
                    If OP2 <> "=" And OP2 <> "#" And OP2 <> "<" And OP2 <> ">" And OP2 <> "<=" And OP2 <> ">=" Then A = errado(20, OP2, i) : Exit Function
                    ' As with E, TIPOSE and TIPOSEA only decide which testelog call is used for
                    ' each comparison; And here does not short-circuit either, so both tests run.
                    If TIPOSE = 2 Then
                        CAR_SE1 = FuCase(Trim(CAR_SE1))
                        CAR_SE2 = FuCase(Trim(CAR_SE2))
                        If TIPOSEA = 2 Then
                            CAR_SE1A = FuCase(Trim(CAR_SE1A))
                            CAR_SE2A = FuCase(Trim(CAR_SE2A))
                            If Not testelog(CAR_SE1, OP1, CAR_SE2) And Not testelog(CAR_SE1A, OP2, CAR_SE2A) Then
                                i = N_SENAO(IND99)
                            End If

                        Else
                            If Not testelog(CAR_SE1, OP1, CAR_SE2) And Not testelog(NUM_SE1A, OP2, NUM_SE2A) Then
                                i = N_SENAO(IND99)
                            End If
                        End If
                    Else
                        If TIPOSEA = 2 Then
                            CAR_SE1A = FuCase(Trim(CAR_SE1A))
                            CAR_SE2A = FuCase(Trim(CAR_SE2A))
                            If Not testelog(NUM_SE1, OP1, NUM_SE2) And Not testelog(CAR_SE1A, OP2, CAR_SE2A) Then
                                i = N_SENAO(IND99)
                            End If

                        Else
                            If Not testelog(NUM_SE1, OP1, NUM_SE2) And Not testelog(NUM_SE1A, OP2, NUM_SE2A) Then
                                i = N_SENAO(IND99)
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function
End Class
