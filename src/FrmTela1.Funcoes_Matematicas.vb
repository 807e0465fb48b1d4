' Evaluates a math expression held as text: AVALIA rewrites each call to a named function (RAIZ,
' LOG, EXP, TRUNCA, ARREDONDA, ARRED1 to ARRED4, COS, TAN, SENO, ATN) into the number it yields,
' then hands the remaining text to AVALIA1. Each call's parenthesized argument is evaluated by
' AVALIA1, transformed with a System.Math function or a rounding formula, and spliced back into
' the string as text. The names are processed in that fixed order, and each pass rescans the whole
' string until no call of that name remains. The yCalc flag is read after every AVALIA1 call in
' the rewrites, and a False value aborts with Nothing. Runtime errors jump to a handler that calls
' errado.
Imports System.Math

Partial Public Class FrmTela1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' AVALIA returns AVALIA1's result for the fully rewritten string. It returns Nothing when
    ''' yCalc comes back False or a runtime error occurs, because AVALIA is assigned nowhere else.
    ''' </summary>
    Public Function AVALIA(ByVal EXPR7)
        ' Any runtime error in the rewriting or inside AVALIA1 lands at BABAU, and the return
        ' value then stays Nothing.
        On Error GoTo BABAU
        ' Uppercasing makes the name matches below case-insensitive, so "raiz(" and "Raiz(" both
        ' become "RAIZ(".
        EXPR7 = UCase(tira_espaco(EXPR7))
        ' The wrapping gives the final AVALIA1 call the same shape as every argument passed to it
        ' below, which always starts with "(" and ends with its matching ")".
        EXPR7 = "(" + EXPR7 + ")"


        'RAIZ
        FLAG1 = 1
        ' FLAG1 is set to 1 after each replacement, so the outer loop rescans from scratch until a
        ' full scan finds no "RAIZ(" left.
        Do While FLAG1
            FLAG1 = 0
            I77 = Len(EXPR7)
            ' I77 walks right to left and marks the "(" of a candidate name, and the lower bound
            ' of 5 keeps Mid's start I77 - 4 at position 1 or later. Scanning from the right finds
            ' the innermost of nested same-name calls first, so RAIZ(RAIZ(16)) rewrites the inner
            ' call before the outer one.
            Do While I77 >= 5
                If Mid(EXPR7, I77 - 4, 5) = "RAIZ(" Then
                    ABRIU = 0
                    TERMO7 = ""
                    ' The walk starts on the "(" itself, so ABRIU is 1 after the first character
                    ' and can only return to 0 at the matching ")". TERMO7 then holds the argument
                    ' together with its own parentheses.
                    For I777 = I77 To Len(EXPR7)
                        If Mid(EXPR7, I777, 1) = ")" Then ABRIU = ABRIU - 1
                        If Mid(EXPR7, I777, 1) = "(" Then ABRIU = ABRIU + 1
                        TERMO7 = TERMO7 + Mid(EXPR7, I777, 1)
                        If ABRIU = 0 Then
                            ' Rounds to four decimals with Int(x * 10000 + 0.5) / 10000: Sqrt(2) =
                            ' 1.41421356 gives 14142.6356, Int 14142, then 1.4142. Str writes a
                            ' period as the decimal separator, and Trim drops the leading space
                            ' Str adds to non-negative values.
                            TERMO7 = Trim(Str(Int(Sqrt(AVALIA1(TERMO7)) * 10000 + 0.5) / 10000))
                            ' yCalc is read right after AVALIA1, and a False value abandons the
                            ' whole evaluation instead of splicing in a number.
                            If yCalc = False Then
                                AVALIA = Nothing
                                Exit Function
                            End If
                            ' Left keeps the text before the 5-character "RAIZ(" and Right keeps
                            ' the text after the closing ")". For "(2*RAIZ(9))", I77 = 8 and I777
                            ' = 10, so Left gives "(2*" and Right gives ")". If AVALIA1("(9)")
                            ' yields 9, the string becomes "(2*3)".
                            EXPR7 = Strings.Left(EXPR7, I77 - 5) + TERMO7 + Strings.Right(EXPR7, Len(EXPR7) - I777)
                            FLAG1 = 1
                            ' Jumping to the end of the outer Do restarts the scan from the end of
                            ' the shortened string, because the old positions in I77 and I777 no
                            ' longer fit it.
                            GoTo PROXIMO0
                        End If
                    Next
                    ' Reached only when the parentheses after "RAIZ(" never balance. FLAG1 is
                    ' still 0, so both loops end, and this call and any RAIZ calls to its left
                    ' stay as text for AVALIA1.
                    Exit Do
                End If
                I77 = I77 - 1
            Loop
PROXIMO0:
        Loop


        'LOG
        FLAG1 = 1
        ' Because of the fixed order, a RAIZ inside a LOG argument is already a number here. A LOG
        ' inside a RAIZ argument, however, reached AVALIA1 unrewritten during the RAIZ pass.
        Do While FLAG1
            FLAG1 = 0
            I77 = Len(EXPR7)
            Do While I77 >= 4
                If Mid(EXPR7, I77 - 3, 4) = "LOG(" Then
                    ABRIU = 0
                    TERMO7 = ""
                    For I777 = I77 To Len(EXPR7)
                        If Mid(EXPR7, I777, 1) = ")" Then ABRIU = ABRIU - 1
                        If Mid(EXPR7, I777, 1) = "(" Then ABRIU = ABRIU + 1
                        TERMO7 = TERMO7 + Mid(EXPR7, I777, 1)
                        If ABRIU = 0 Then
                            ' Log with one argument is the natural logarithm: LOG(10) = 2.302585
                            ' gives 23025.85 + 0.5 = 23026.35, Int 23026, then 2.3026.
                            TERMO7 = Trim(Str(Int(Log(AVALIA1(TERMO7)) * 10000 + 0.5) / 10000))
                            If yCalc = False Then
                                AVALIA = Nothing
                                Exit Function
                            End If
                            ' The cut is I77 - 4 because "LOG(" is four characters, and each
                            ' block's offset equals its name length plus the "(".
                            EXPR7 = Strings.Left(EXPR7, I77 - 4) + TERMO7 + Strings.Right(EXPR7, Len(EXPR7) - I777)
                            FLAG1 = 1
                            GoTo PROXIMO1
                        End If
                    Next
                    Exit Do
                End If
                I77 = I77 - 1
            Loop
PROXIMO1:
        Loop


        'EXP
        FLAG1 = 1
        Do While FLAG1
            FLAG1 = 0
            I77 = Len(EXPR7)
            Do While I77 >= 4
                If Mid(EXPR7, I77 - 3, 4) = "EXP(" Then
                    ABRIU = 0
                    TERMO7 = ""
                    For I777 = I77 To Len(EXPR7)
                        If Mid(EXPR7, I777, 1) = ")" Then ABRIU = ABRIU - 1
                        If Mid(EXPR7, I777, 1) = "(" Then ABRIU = ABRIU + 1
                        TERMO7 = TERMO7 + Mid(EXPR7, I777, 1)
                        If ABRIU = 0 Then
                            ' EXP(1) = 2.7182818 gives 27182.818 + 0.5 = 27183.318, Int 27183,
                            ' then 2.7183.
                            TERMO7 = Trim(Str(Int(Exp(AVALIA1(TERMO7)) * 10000 + 0.5) / 10000))
                            If yCalc = False Then
                                AVALIA = Nothing
                                Exit Function
                            End If
                            EXPR7 = Strings.Left(EXPR7, I77 - 4) + TERMO7 + Strings.Right(EXPR7, Len(EXPR7) - I777)
                            FLAG1 = 1
                            GoTo PROXIMO2
                        End If
                    Next
                    Exit Do
                End If
                I77 = I77 - 1
            Loop
PROXIMO2:
        Loop


        'TRUNCA
        FLAG1 = 1
        Do While FLAG1
            FLAG1 = 0
            I77 = Len(EXPR7)
            Do While I77 >= 7
                If Mid(EXPR7, I77 - 6, 7) = "TRUNCA(" Then
                    ABRIU = 0
                    TERMO7 = ""
                    For I777 = I77 To Len(EXPR7)
                        If Mid(EXPR7, I777, 1) = ")" Then ABRIU = ABRIU - 1
                        If Mid(EXPR7, I777, 1) = "(" Then ABRIU = ABRIU + 1
                        TERMO7 = TERMO7 + Mid(EXPR7, I777, 1)
                        If ABRIU = 0 Then
                            ' Fix truncates toward zero, unlike the Int used elsewhere:
                            ' TRUNCA(-2.7) gives -2 where Int would give -3. No four-decimal
                            ' rounding is applied.
                            TERMO7 = Trim(Str(Fix(AVALIA1(TERMO7))))
                            If yCalc = False Then
                                AVALIA = Nothing
                                Exit Function
                            End If
                            ' The cut is I77 - 7 because "TRUNCA(" is seven characters.
                            EXPR7 = Strings.Left(EXPR7, I77 - 7) + TERMO7 + Strings.Right(EXPR7, Len(EXPR7) - I777)
                            FLAG1 = 1
                            GoTo PROXIMO3
                        End If
                    Next
                    Exit Do
                End If
                I77 = I77 - 1
            Loop
PROXIMO3:
        Loop


        'ARREDONDA
        FLAG1 = 1
        Do While FLAG1
            FLAG1 = 0
            I77 = Len(EXPR7)
            Do While I77 >= 10
                If Mid(EXPR7, I77 - 9, 10) = "ARREDONDA(" Then
                    ABRIU = 0
                    TERMO7 = ""
                    For I777 = I77 To Len(EXPR7)
                        If Mid(EXPR7, I777, 1) = ")" Then ABRIU = ABRIU - 1
                        If Mid(EXPR7, I777, 1) = "(" Then ABRIU = ABRIU + 1
                        TERMO7 = TERMO7 + Mid(EXPR7, I777, 1)
                        If ABRIU = 0 Then
                            ' Rounds to a whole number, and since Int floors, halves go toward
                            ' positive infinity: 2.5 gives Int(3) = 3, -2.5 gives Int(-2) = -2,
                            ' and -2.6 gives Int(-2.1) = -3.
                            TERMO7 = Trim(Str(Int(AVALIA1(TERMO7) + 0.5)))
                            If yCalc = False Then
                                AVALIA = Nothing
                                Exit Function
                            End If
                            EXPR7 = Strings.Left(EXPR7, I77 - 10) + TERMO7 + Strings.Right(EXPR7, Len(EXPR7) - I777)
                            FLAG1 = 1
                            GoTo PROXIMO4
                        End If
                    Next
                    Exit Do
                End If
                I77 = I77 - 1
            Loop
PROXIMO4:
        Loop


        'ARRED1
        FLAG1 = 1
        Do While FLAG1
            FLAG1 = 0
            I77 = Len(EXPR7)
            Do While I77 >= 7
                ' This pass runs after ARREDONDA calls are already gone, and "ARRED1(" cannot
                ' match inside "ARREDONDA(" text because the sixth character differs.
                If Mid(EXPR7, I77 - 6, 7) = "ARRED1(" Then
                    ABRIU = 0
                    TERMO7 = ""
                    For I777 = I77 To Len(EXPR7)
                        If Mid(EXPR7, I777, 1) = ")" Then ABRIU = ABRIU - 1
                        If Mid(EXPR7, I777, 1) = "(" Then ABRIU = ABRIU + 1
                        TERMO7 = TERMO7 + Mid(EXPR7, I777, 1)
                        If ABRIU = 0 Then
                            ' Keeps one decimal: 3.14159 * 10 + 0.5 = 31.9159, Int 31, then 3.1.
                            TERMO7 = Trim(Str(Int(AVALIA1(TERMO7) * 10 + 0.5) / 10))
                            If yCalc = False Then
                                AVALIA = Nothing
                                Exit Function
                            End If
                            EXPR7 = Strings.Left(EXPR7, I77 - 7) + TERMO7 + Strings.Right(EXPR7, Len(EXPR7) - I777)
                            FLAG1 = 1
                            GoTo PROXIMO5
                        End If
                    Next
                    Exit Do
                End If
                I77 = I77 - 1
            Loop
PROXIMO5:
        Loop

        'ARRED2
        FLAG1 = 1
        Do While FLAG1
            FLAG1 = 0
            I77 = Len(EXPR7)
            Do While I77 >= 7
                If Mid(EXPR7, I77 - 6, 7) = "ARRED2(" Then
                    ABRIU = 0
                    TERMO7 = ""
                    For I777 = I77 To Len(EXPR7)
                        If Mid(EXPR7, I777, 1) = ")" Then ABRIU = ABRIU - 1
                        If Mid(EXPR7, I777, 1) = "(" Then ABRIU = ABRIU + 1
                        TERMO7 = TERMO7 + Mid(EXPR7, I777, 1)
                        If ABRIU = 0 Then
                            ' Keeps two decimals: 3.14159 gives 314.659, Int 314, then 3.14. For a
                            ' negative value, -1.23456 gives -122.956, Int -123, then -1.23.
                            TERMO7 = Trim(Str(Int(AVALIA1(TERMO7) * 100 + 0.5) / 100))
                            If yCalc = False Then
                                AVALIA = Nothing
                                Exit Function
                            End If
                            EXPR7 = Strings.Left(EXPR7, I77 - 7) + TERMO7 + Strings.Right(EXPR7, Len(EXPR7) - I777)
                            FLAG1 = 1
                            GoTo PROXIMO6
                        End If
                    Next
                    Exit Do
                End If
                I77 = I77 - 1
            Loop
PROXIMO6:
        Loop

        'ARRED3
        FLAG1 = 1
        Do While FLAG1
            FLAG1 = 0
            I77 = Len(EXPR7)
            Do While I77 >= 7
                If Mid(EXPR7, I77 - 6, 7) = "ARRED3(" Then
                    ABRIU = 0
                    TERMO7 = ""
                    For I777 = I77 To Len(EXPR7)
                        If Mid(EXPR7, I777, 1) = ")" Then ABRIU = ABRIU - 1
                        If Mid(EXPR7, I777, 1) = "(" Then ABRIU = ABRIU + 1
                        TERMO7 = TERMO7 + Mid(EXPR7, I777, 1)
                        If ABRIU = 0 Then
                            ' Keeps three decimals: 2.71828 gives 2718.28 + 0.5 = 2718.78, Int
                            ' 2718, then 2.718.
                            TERMO7 = Trim(Str(Int(AVALIA1(TERMO7) * 1000 + 0.5) / 1000))
                            If yCalc = False Then
                                AVALIA = Nothing
                                Exit Function
                            End If
                            EXPR7 = Strings.Left(EXPR7, I77 - 7) + TERMO7 + Strings.Right(EXPR7, Len(EXPR7) - I777)
                            FLAG1 = 1
                            GoTo PROXIMO7
                        End If
                    Next
                    Exit Do
                End If
                I77 = I77 - 1
            Loop
PROXIMO7:
        Loop

        'ARRED4
        FLAG1 = 1
        Do While FLAG1
            FLAG1 = 0
            I77 = Len(EXPR7)
            Do While I77 >= 7
                If Mid(EXPR7, I77 - 6, 7) = "ARRED4(" Then
                    ABRIU = 0
                    TERMO7 = ""
                    For I777 = I77 To Len(EXPR7)
                        If Mid(EXPR7, I777, 1) = ")" Then ABRIU = ABRIU - 1
                        If Mid(EXPR7, I777, 1) = "(" Then ABRIU = ABRIU + 1
                        TERMO7 = TERMO7 + Mid(EXPR7, I777, 1)
                        If ABRIU = 0 Then
                            ' Uses the same four-decimal formula applied to the math functions:
                            ' 1.23456 gives 12345.6 + 0.5 = 12346.1, Int 12346, then 1.2346.
                            TERMO7 = Trim(Str(Int(AVALIA1(TERMO7) * 10000 + 0.5) / 10000))
                            If yCalc = False Then
                                AVALIA = Nothing
                                Exit Function
                            End If
                            EXPR7 = Strings.Left(EXPR7, I77 - 7) + TERMO7 + Strings.Right(EXPR7, Len(EXPR7) - I777)
                            FLAG1 = 1
                            GoTo PROXIMO8
                        End If
                    Next
                    Exit Do
                End If
                I77 = I77 - 1
            Loop
PROXIMO8:
        Loop

        'COS
        FLAG1 = 1
        Do While FLAG1
            FLAG1 = 0
            I77 = Len(EXPR7)
            Do While I77 >= 4
                If Mid(EXPR7, I77 - 3, 4) = "COS(" Then
                    ABRIU = 0
                    TERMO7 = ""
                    For I777 = I77 To Len(EXPR7)
                        If Mid(EXPR7, I777, 1) = ")" Then ABRIU = ABRIU - 1
                        If Mid(EXPR7, I777, 1) = "(" Then ABRIU = ABRIU + 1
                        TERMO7 = TERMO7 + Mid(EXPR7, I777, 1)
                        If ABRIU = 0 Then
                            ' Cos takes radians. COS(3.14159) = -0.9999999999965 gives
                            ' -9999.4999999, and Int floors that to -10000, giving -1.
                            TERMO7 = Trim(Str(Int(Cos(AVALIA1(TERMO7)) * 10000 + 0.5) / 10000))
                            If yCalc = False Then
                                AVALIA = Nothing
                                Exit Function
                            End If
                            EXPR7 = Strings.Left(EXPR7, I77 - 4) + TERMO7 + Strings.Right(EXPR7, Len(EXPR7) - I777)
                            FLAG1 = 1
                            GoTo PROXIMO9
                        End If
                    Next
                    Exit Do
                End If
                I77 = I77 - 1
            Loop
PROXIMO9:
        Loop


        'TAN
        FLAG1 = 1
        Do While FLAG1
            FLAG1 = 0
            I77 = Len(EXPR7)
            Do While I77 >= 4
                If Mid(EXPR7, I77 - 3, 4) = "TAN(" Then
                    ABRIU = 0
                    TERMO7 = ""
                    For I777 = I77 To Len(EXPR7)
                        If Mid(EXPR7, I777, 1) = ")" Then ABRIU = ABRIU - 1
                        If Mid(EXPR7, I777, 1) = "(" Then ABRIU = ABRIU + 1
                        TERMO7 = TERMO7 + Mid(EXPR7, I777, 1)
                        If ABRIU = 0 Then
                            ' Tan takes radians: TAN(0.7854) = 1.0000036732 gives 10000.5367, Int
                            ' 10000, then 1.
                            TERMO7 = Trim(Str(Int(Tan(AVALIA1(TERMO7)) * 10000 + 0.5) / 10000))
                            If yCalc = False Then
                                AVALIA = Nothing
                                Exit Function
                            End If
                            EXPR7 = Strings.Left(EXPR7, I77 - 4) + TERMO7 + Strings.Right(EXPR7, Len(EXPR7) - I777)
                            FLAG1 = 1
                            GoTo PROXIMO10
                        End If
                    Next
                    Exit Do
                End If
                I77 = I77 - 1
            Loop
PROXIMO10:
        Loop


        'SENO
        FLAG1 = 1
        Do While FLAG1
            FLAG1 = 0
            I77 = Len(EXPR7)
            Do While I77 >= 5
                ' "SENO(" is five characters like "RAIZ(", which is why this pass uses a
                ' 5-character window and the I77 - 5 cut. SENO(0.5) = 0.4794255 gives 4794.755,
                ' Int 4794, then 0.4794.
                If Mid(EXPR7, I77 - 4, 5) = "SENO(" Then
                    ABRIU = 0
                    TERMO7 = ""
                    For I777 = I77 To Len(EXPR7)
                        If Mid(EXPR7, I777, 1) = ")" Then ABRIU = ABRIU - 1
                        If Mid(EXPR7, I777, 1) = "(" Then ABRIU = ABRIU + 1
                        TERMO7 = TERMO7 + Mid(EXPR7, I777, 1)
                        If ABRIU = 0 Then
                            TERMO7 = Trim(Str(Int(Sin(AVALIA1(TERMO7)) * 10000 + 0.5) / 10000))
                            If yCalc = False Then
                                AVALIA = Nothing
                                Exit Function
                            End If
                            EXPR7 = Strings.Left(EXPR7, I77 - 5) + TERMO7 + Strings.Right(EXPR7, Len(EXPR7) - I777)
                            FLAG1 = 1
                            GoTo PROXIMO11
                        End If
                    Next
                    Exit Do
                End If
                I77 = I77 - 1
            Loop
PROXIMO11:
        Loop

        'ATN
        FLAG1 = 1
        Do While FLAG1
            FLAG1 = 0
            I77 = Len(EXPR7)
            Do While I77 >= 4
                If Mid(EXPR7, I77 - 3, 4) = "ATN(" Then
                    ABRIU = 0
                    TERMO7 = ""
                    For I777 = I77 To Len(EXPR7)
                        If Mid(EXPR7, I777, 1) = ")" Then ABRIU = ABRIU - 1
                        If Mid(EXPR7, I777, 1) = "(" Then ABRIU = ABRIU + 1
                        TERMO7 = TERMO7 + Mid(EXPR7, I777, 1)
                        If ABRIU = 0 Then
                            ' Atan returns radians between -pi/2 and pi/2: ATN(1) = 0.785398 gives
                            ' 7854.48, Int 7854, then 0.7854.
                            TERMO7 = Trim(Str(Int(Atan(AVALIA1(TERMO7)) * 10000 + 0.5) / 10000))
                            If yCalc = False Then
                                AVALIA = Nothing
                                Exit Function
                            End If
                            EXPR7 = Strings.Left(EXPR7, I77 - 4) + TERMO7 + Strings.Right(EXPR7, Len(EXPR7) - I777)
                            FLAG1 = 1
                            GoTo PROXIMO12
                        End If
                    Next
                    Exit Do
                End If
                I77 = I77 - 1
            Loop
PROXIMO12:
        Loop

        ' After the thirteen rewrite passes, the remaining text, still inside the outer
        ' parentheses added at the start, goes to AVALIA1 in one call. yCalc is not checked after
        ' this call, so its value is returned as it stands.
        AVALIA = AVALIA1(EXPR7)
        ' Exit Function keeps the normal path from falling through into the error handler.
        Exit Function
BABAU:
        ' The handler passes 69 to errado and stores the result in A. AVALIA is not assigned here,
        ' so the caller receives Nothing.
        A = errado(69, "", i)

    End Function


End Class
