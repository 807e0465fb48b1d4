Option Explicit On
Partial Public Class FrmTela1
    Inherits Form

    ''' <summary>
    ''' Reduces the expression one parenthesised group at a time. Each innermost group is evaluated
    ''' with calculo, and its value is written back in place of the group. The result is converted
    ''' with Xdec once no ")" remains.
    ''' </summary>
    Public Function AVALIA1(ByVal EXPR8) As Object
        On Error GoTo ERRO1
        ' These are the same sign rules calculo applies, so "3---2" ends as "3-2" before any group
        ' is scanned.
        EXPR8 = Replace(EXPR8, "-.", "-0.")
        EXPR8 = Replace(EXPR8, "--", "+")
        EXPR8 = Replace(EXPR8, "+-", "-")
        EXPR8 = Replace(EXPR8, "-+", "-")
        FLAG = 1
        Do While FLAG
            ' The first ")" always closes an innermost group, because no other ")" comes before
            ' it.
            P8 = InStr(1, EXPR8, ")")
            If P8 = 0 Then FLAG = 0 : Exit Do
            EXPR88 = ""
            TERMOX = ""
            P88 = 0
            ' The scan walks left from the ")", building each term in TERMOX one character at a
            ' time. Finished terms and operators are prepended to EXPR88.
            For I88 = P8 - 1 To 1 Step -1
                X88 = Mid(EXPR8, I88, 1)
                If InStr(1, "(*/-+%^\", X88) > 0 Then

                    '====ITEMS COM MASCARA======
                    If X88 = "-" AndAlso (Mid(EXPR8, I88 - 1, 1) = "*" Or Mid(EXPR8, I88 - 1, 1) = "/" Or Mid(EXPR8, I88 - 1, 1) = "^") Then
                        ' A minus right after *, / or ^ belongs to the number that follows it. In
                        ' "2*-3" the term becomes "-3", not a subtraction.
                        TERMOX = X88 + TERMOX
                    ElseIf X88 = "(" And (Mid(EXPR8, I88 + 1, 1) = "-" Or Mid(EXPR8, I88 + 1, 1) = "+") Then
                        ' The sign after "(" was already added to EXPR88 as an operator, so "(-3)"
                        ' yields "- 3".
                        P88 = I88
                        ' Setting I88 to 1 lets Next step it to 0, which ends the scan.
                        I88 = 1
                        TERMOX = ""
                    Else
                        '-----teste se não há separador final-----
                        If TERMOX = "" Then
                            ' An empty term means two operators meet, or an operator sits next to
                            ' a parenthesis, as in "(3+)".
                            A = errado(28, "", i)
                            Exit Function
                        End If
                        '-----teste se número-----
                        If (Asc(Strings.Left(TERMOX, 1)) > 47 And Asc(Strings.Left(TERMOX, 1)) < 58) Or Strings.Left(TERMOX, 1) = "." Or Strings.Left(TERMOX, 1) = "-" Then
                            For IND999 = 1 To Len(TERMOX)
                                If ((Asc(Mid(TERMOX, IND999, 1)) < 48) Or (Asc(Mid(TERMOX, IND999, 1)) > 57)) And Mid(TERMOX, IND999, 1) <> "." And Mid(TERMOX, IND999, 1) <> "-" Then
                                    A = errado(33, "", i)
                                    Exit Function
                                End If
                            Next
                            EXPR88 = Str(Xdec(TERMOX)) + EXPR88
                            If yCalc = 0 Then Exit Function
                            GoTo FIM_TERMO
                        End If

                        IND999 = 0
                        ' Any term that does not start like a number is looked up as a variable.
                        ' Character variables (type 2) are refused.
                        A = localiza_variavel(TERMOX)

                        If yCalc = 0 Then Exit Function
                        If XTIPOVAR = 2 Then
                            A = errado(35, TERMOX, i)
                            Exit Function
                        End If


                        If XINDARRANJO > 0 Then
                            EXPR88 = Str(VALOR_ARRANJO_NUM(XINDVAR, XINDARRANJO)) + EXPR88
                        Else
                            EXPR88 = Str(VALOR_NUM(XINDVAR)) + EXPR88
                        End If


FIM_TERMO:
                        'FIM DE TERMO

                        If X88 <> "(" Then
                            EXPR88 = X88 + EXPR88
                        Else
                            P88 = I88
                            I88 = 1
                        End If
                        TERMOX = ""

                    End If
                Else
                    TERMOX = X88 + TERMOX
                End If
            Next

            '=========VERIFICACAO DE ERRO=======
            X88 = Strings.Left(TERMOX, 1)
            If X88 = "*" Or X88 = "/" Or X88 = "^" Or X88 = "%" Or X88 = "\" Then
                A = errado(17, "", i)
                Exit Function
            End If
            X88 = Strings.Right(TERMOX, 1)
            If X88 = "*" Or X88 = "/" Or X88 = "^" Or X88 = "%" Or X88 = "-" Or X88 = "+" Or X88 = "\" Then
                A = errado(17, "", i)
                Exit Function
            End If
            ' No "(" was found before the first ")".
            If P88 = 0 Then
                A = errado(30, "", i)
                Exit Function
            End If
            EXPR88 = tira_espaco(EXPR88)
            I88 = Xdec(calculo(EXPR88))
            If yCalc = 0 Then Exit Function
            ' For "2*(3+4)", P88 is 3 and P8 is 7. The group evaluates to 7, and EXPR8 becomes "2*
            ' 7" before the spaces are stripped.
            EXPR8 = Strings.Left(EXPR8, P88 - 1) + Str(I88) + Mid(EXPR8, P8 + 1, Len(EXPR8) - P8)
            EXPR8 = tira_espaco(EXPR8)
        Loop
        yCalc = True
        AVALIA1 = (Xdec(EXPR8))
        Exit Function
ERRO1:
        A = errado(69, "", i)
        Exit Function
    End Function

End Class
