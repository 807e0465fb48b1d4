' Works out the value of an arithmetic expression string by rewriting the text in place. Sign
' pairs are collapsed first, and the words MOD and DIV become the characters % and \. Then the
' innermost parenthesised group is cut out again and again, handed to AVALIA together with any
' function name before it (such as COS, RAIZ or ARRED2), and replaced by the text of the result.
' yCalc is set True on entry and read after every AVALIA call, and a False value ends the method
' at once. When no ")" remains the leftover text goes to Xdec, and any runtime error is routed to
' errado with code 69.
Imports System.Data.OleDb
Imports System.DBNull
Imports System.Drawing.Printing


Partial Public Class FrmTela1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The function has no declared return type, so the early Exit Function paths return Nothing.
    ''' </summary>
    Function avaliacao(ByVal EXPR6)
        On Error GoTo ZERRO
        yCalc = True
        ' The order matters. "-." first gets a leading zero, so "3*-.5" becomes "3*-0.5". Then
        ' doubled signs collapse, so "5---2" becomes "5+-2" and then "5-2".
        EXPR6 = Replace(EXPR6, "-.", "-0.")
        EXPR6 = Replace(EXPR6, "--", "+")
        EXPR6 = Replace(EXPR6, "+-", "-")
        EXPR6 = Replace(EXPR6, "-+", "-")
        EXPR6 = UCase(tira_espaco(EXPR6))
        ' The wrapping pair means even text without parentheses forms one group, so it is still
        ' evaluated by AVALIA.
        EXPR6 = "(" + EXPR6 + ")"


        ' MOD
        P6 = InStr(1, EXPR6, " MOD ")
        ' FLAG2 keeps the loop going while a replacement was made, and P6 is searched again after
        ' each rewrite because the positions shift.
        FLAG2 = 1
        Do While FLAG2 <> 0
            FLAG2 = 0
            If P6 > 0 Then
                ' For "(7 MOD 2)", P6 is 3. Left keeps "(7", the five characters " MOD " are
                ' dropped, and Right keeps the last 9-3-4=2 characters "2)", giving "(7%2)".
                EXPR6 = Strings.Left(EXPR6, P6 - 1) & "%" & Strings.Right(EXPR6, Len(EXPR6) - P6 - 4)
                FLAG2 = 1
                P6 = InStr(1, EXPR6, " MOD ")
            End If
        Loop

        ' DIV
        P6 = InStr(1, EXPR6, " DIV ")
        FLAG2 = 1
        Do While FLAG2 <> 0
            FLAG2 = 0
            If P6 > 0 Then
                ' This is the same five-character cut as for MOD, so "(9 DIV 2)" becomes "(9\2)".
                EXPR6 = Strings.Left(EXPR6, P6 - 1) & "\" & Strings.Right(EXPR6, Len(EXPR6) - P6 - 4)
                FLAG2 = 1
                P6 = InStr(1, EXPR6, " DIV ")
            End If
        Loop


        ' PARENTESES
        FLAG2 = 1
        Do While FLAG2 <> 0
            ' No group can close before the first ")", so scanning back from it reaches an opening
            ' "(" with no parenthesis in between.
            P6 = InStr(1, EXPR6, ")")
            If P6 = 0 Then
                FLAG2 = 0
            Else
                TERMO6 = ""
                I66 = P6 - 1
                Do While I66 >= 1
                    ' Characters are prepended while moving left, so TERMO6 ends as the text
                    ' strictly between the two parentheses.
                    X66 = Mid(EXPR6, I66, 1)
                    If X66 = "(" Then
                        ' Shorter names are checked first. "I66 > n" ensures n characters exist
                        ' before the "(". On a match the name is replaced along with the group, so
                        ' Left keeps I66-4 characters for three-letter names, I66-5 for four,
                        ' I66-7 for six and I66-10 for nine.
                        If I66 > 3 Then
                            If Mid(EXPR6, I66 - 3, 3) = "COS" Then
                                TERMO6 = "COS(" + TERMO6 + ")"
                                ' Str uses a period as decimal separator and adds a leading space
                                ' for non-negative values, which Trim removes, so the result
                                ' splices back as bare numeric text.
                                TERMO6 = Trim(Str(AVALIA(TERMO6)))
                                If yCalc = False Then Exit Function
                                ' For "(2+COS(0))", P6 is 9 and "(" is at 7. Left keeps "(2+" and
                                ' Right keeps ")", so with r as AVALIA's result for "COS(0)" the
                                ' text becomes "(2+r)".
                                EXPR6 = Strings.Left(EXPR6, I66 - 4) & TERMO6 & Strings.Right(EXPR6, Len(EXPR6) - P6)
                                Exit Do
                            ElseIf Mid(EXPR6, I66 - 3, 3) = "LOG" Then
                                TERMO6 = "LOG(" + TERMO6 + ")"
                                TERMO6 = Trim(Str(AVALIA(TERMO6)))
                                If yCalc = False Then Exit Function
                                EXPR6 = Strings.Left(EXPR6, I66 - 4) & TERMO6 & Strings.Right(EXPR6, Len(EXPR6) - P6)
                                Exit Do
                            ElseIf Mid(EXPR6, I66 - 3, 3) = "EXP" Then
                                TERMO6 = "EXP(" + TERMO6 + ")"
                                TERMO6 = Trim(Str(AVALIA(TERMO6)))
                                If yCalc = False Then Exit Function
                                EXPR6 = Strings.Left(EXPR6, I66 - 4) & TERMO6 & Strings.Right(EXPR6, Len(EXPR6) - P6)
                                Exit Do
                            ElseIf Mid(EXPR6, I66 - 3, 3) = "TAN" Then
                                TERMO6 = "TAN(" + TERMO6 + ")"
                                TERMO6 = Trim(Str(AVALIA(TERMO6)))
                                If yCalc = False Then Exit Function
                                EXPR6 = Strings.Left(EXPR6, I66 - 4) & TERMO6 & Strings.Right(EXPR6, Len(EXPR6) - P6)
                                Exit Do
                            ElseIf Mid(EXPR6, I66 - 3, 3) = "ATN" Then
                                TERMO6 = "ATN(" + TERMO6 + ")"
                                TERMO6 = Trim(Str(AVALIA(TERMO6)))
                                If yCalc = False Then Exit Function
                                EXPR6 = Strings.Left(EXPR6, I66 - 4) & TERMO6 & Strings.Right(EXPR6, Len(EXPR6) - P6)
                                Exit Do
                            End If
                        End If
                        If I66 > 4 Then
                            If Mid(EXPR6, I66 - 4, 4) = "RAIZ" Then
                                TERMO6 = "RAIZ(" + TERMO6 + ")"
                                TERMO6 = Trim(Str(AVALIA(TERMO6)))
                                If yCalc = False Then Exit Function
                                EXPR6 = Strings.Left(EXPR6, I66 - 5) & TERMO6 & Strings.Right(EXPR6, Len(EXPR6) - P6)
                                Exit Do
                            ElseIf Mid(EXPR6, I66 - 4, 4) = "SENO" Then
                                TERMO6 = "SENO(" + TERMO6 + ")"
                                TERMO6 = Trim(Str(AVALIA(TERMO6)))
                                If yCalc = False Then Exit Function
                                EXPR6 = Strings.Left(EXPR6, I66 - 5) & TERMO6 & Strings.Right(EXPR6, Len(EXPR6) - P6)
                                Exit Do
                            End If
                        End If

                        If I66 > 6 Then
                            If Mid(EXPR6, I66 - 6, 6) = "TRUNCA" Then
                                TERMO6 = "TRUNCA(" + TERMO6 + ")"
                                TERMO6 = Trim(Str(AVALIA(TERMO6)))
                                If yCalc = False Then Exit Function
                                EXPR6 = Strings.Left(EXPR6, I66 - 7) & TERMO6 & Strings.Right(EXPR6, Len(EXPR6) - P6)
                                Exit Do
                            ElseIf Mid(EXPR6, I66 - 6, 6) = "ARRED1" Then
                                TERMO6 = "ARRED1(" + TERMO6 + ")"
                                TERMO6 = Trim(Str(AVALIA(TERMO6)))
                                If yCalc = False Then Exit Function
                                EXPR6 = Strings.Left(EXPR6, I66 - 7) & TERMO6 & Strings.Right(EXPR6, Len(EXPR6) - P6)
                                Exit Do
                            ElseIf Mid(EXPR6, I66 - 6, 6) = "ARRED2" Then
                                TERMO6 = "ARRED2(" + TERMO6 + ")"
                                TERMO6 = Trim(Str(AVALIA(TERMO6)))
                                If yCalc = False Then Exit Function
                                EXPR6 = Strings.Left(EXPR6, I66 - 7) & TERMO6 & Strings.Right(EXPR6, Len(EXPR6) - P6)
                                Exit Do
                            ElseIf Mid(EXPR6, I66 - 6, 6) = "ARRED3" Then
                                TERMO6 = "ARRED3(" + TERMO6 + ")"
                                TERMO6 = Trim(Str(AVALIA(TERMO6)))
                                If yCalc = False Then Exit Function
                                EXPR6 = Strings.Left(EXPR6, I66 - 7) & TERMO6 & Strings.Right(EXPR6, Len(EXPR6) - P6)
                                Exit Do
                            ElseIf Mid(EXPR6, I66 - 6, 6) = "ARRED4" Then
                                TERMO6 = "ARRED4(" + TERMO6 + ")"
                                TERMO6 = Trim(Str(AVALIA(TERMO6)))
                                If yCalc = False Then Exit Function
                                EXPR6 = Strings.Left(EXPR6, I66 - 7) & TERMO6 & Strings.Right(EXPR6, Len(EXPR6) - P6)
                                Exit Do
                            End If
                        End If
                        ' The last four and six letters of ARREDONDA match none of the shorter
                        ' names, so it is only caught here.
                        If I66 > 9 Then
                            If Mid(EXPR6, I66 - 9, 9) = "ARREDONDA" Then
                                TERMO6 = "ARREDONDA(" + TERMO6 + ")"
                                TERMO6 = Trim(Str(AVALIA(TERMO6)))
                                If yCalc = False Then Exit Function
                                EXPR6 = Strings.Left(EXPR6, I66 - 10) & TERMO6 & Strings.Right(EXPR6, Len(EXPR6) - P6)
                                Exit Do
                            End If
                        End If

                        ' avaliar subexpressao
                        TERMO6 = Trim(Str(AVALIA(TERMO6)))
                        If yCalc = False Then Exit Function
                        ' When the "(" is the first character, EXPR6 is set to the result alone.
                        If I66 = 1 Then
                            EXPR6 = TERMO6
                        Else
                            EXPR6 = Strings.Left(EXPR6, I66 - 1) & TERMO6 & Strings.Right(EXPR6, Len(EXPR6) - P6)
                        End If
                        Exit Do
                    End If
                    TERMO6 = X66 & TERMO6
                    I66 = I66 - 1
                Loop
            End If
        Loop

        ' This is reached once no ")" is left, and the remaining text goes to Xdec.
        Return Xdec(EXPR6)

ZERRO:
        ' Any runtime error in the method jumps here. errado receives code 69 and the function
        ' returns Nothing.
        A = errado(69, "", i)
        Exit Function
    End Function

End Class
