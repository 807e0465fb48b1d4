' Prepares a pseudocode program for running. It resets the interpreter's shared counters, flags
' and tables, then rebuilds the program text from txtaux into M, one entry per line. Each entry is
' indented by nesting level, and NUMERO_DA_LINHA keeps the original line number for that entry.
' Block openers (SE, PARA, ENQUANTO, REPITA) are then paired with their closers by matching
' indentation column, filling the N_* tables. Structural errors are reported through errado with a
' code and the M index, and the function exits early. Last, it sets flag_ftecla from whether
' txtalg contains FTECLA in a colour other than RGB(0,180,0).
Partial Public Class FrmTela1
    Inherits System.Windows.Forms.Form

    Public Function Preparacao()

        ' Any runtime error, such as a bad Mid or Right length below, jumps to ERRO, which reports
        ' code 69 with the current i.
        On Error GoTo ERRO

        RETORNA = True

        yCalc = True

        ftecla = False
        flag_timer = False
        executando = True
        ATIV_SUB = False


        CHAMADA_SUB = 0

        TIME_OUT = 0

        CASO_AREALIZAR = False
        CASO_REALIZADO = False
        ATIV_CASO = False
        NUM_CASO = 0

        CAR_CASO = ""
        COMANDO_SEJA = ""

        TIPO_CASO = 0

        QTDE_CHAR = 0
        ' Numeric slot 1 is taken by XFTECLAX, so the count starts at 1 rather than 0.
        QTDE_NUM = 1
        NOME_NUM(1) = "XFTECLAX"
        VALOR_NUM(1) = 0
        QTDE_ARRANJO_CHAR = 0
        QTDE_ARRANJO_NUM = 0

        COR_DEFINIDA = 0
        FUNDO_DEFINIDO = 15
        FUNDO_LETRA_DEFINIDO = 15

        PARA_PASSO = 1
        LINHA9 = 1
        corgraf = 0
        tecla = 0
        teclaf = 0
        teclaf_char = ""

        ' The 300 and 30 bounds are the same limits the pairing loops enforce before adding
        ' another SE or loop entry.
        For I99 = 1 To 300
            N_SE(I99) = 0
            N_FIMSE(I99) = 0
            N_SENAO(I99) = 0
        Next

        For I99 = 1 To 30
            N_PARA(I99) = 0
            N_FIMPARA(I99) = 0
            ATIV_PARA(I99) = False
            N_ENQ(I99) = 0
            N_FIMENQ(I99) = 0
            N_REP(I99) = 0
            N_FIMREP(I99) = 0
        Next


        For I99 = 1 To 30
            VALOR_CHAR(I99) = ""
        Next
        For I99 = 1 To 60
            VALOR_NUM(I99) = 0
        Next


        INDPARA = 0

        CRLF = vbLf

        ' MARG is the indent width per nesting level, and the pairing loops below rely on the
        ' columns it produces.
        MARG = 3

        LINHA = 0

        XMARG = 0

        XPOSI = Len(txtaux.Text)
        INICIO = 1

        ' Each pass takes the text from INICIO up to the next line feed. The first four characters
        ' are read as the source line number and stripped off, so "0012SE X>1" gives Ind_Linha 12
        ' and XL "SE X>1".
        While XPOSI > INICIO

            P9 = InStr(INICIO, txtaux.Text, CRLF)

            ' The last line may have no trailing line feed, so it ends at the text end.
            If P9 = 0 Then P9 = Len(txtaux.Text) + 1
            MUDOU = False

            XL = Trim(Mid(txtaux.Text, INICIO, P9 - INICIO))
            Ind_Linha = Val(Strings.Left(XL, 4))

            ' A line shorter than four characters gives Right a negative length, which raises an
            ' error and ends in ERRO.
            XL = Strings.Right(XL, Len(XL) - 4)

            ' SENAO is outdented one level and then re-indented, so it lines up with its SE and
            ' its body stays indented. With XMARG 3 inside an SE, SENAO is written at column 0 and
            ' the lines after it at 3.
            If UCase(Mid(XL, 1, 5)) = "SENAO" Or UCase(Mid(XL, 1, 5)) = "SENÃO" Then

                XMARG = XMARG - MARG
                If XMARG < 0 Then XMARG = 0
                LINHA = LINHA + 1
                M(LINHA) = Space(XMARG) & XL
                NUMERO_DA_LINHA(LINHA) = Ind_Linha
                XMARG = XMARG + MARG
                MUDOU = True

            End If

            If UCase(Mid(XL, 1, 6)) = "ROTINA" Then

                LINHA = LINHA + 1
                M(LINHA) = Space(XMARG) & XL
                NUMERO_DA_LINHA(LINHA) = Ind_Linha
                XMARG = XMARG + MARG
                MUDOU = True

            End If

            If UCase(Mid(XL, 1, 9)) = "SUBROTINA" Then

                LINHA = LINHA + 1
                M(LINHA) = Space(XMARG) & XL
                NUMERO_DA_LINHA(LINHA) = Ind_Linha
                XMARG = XMARG + MARG
                MUDOU = True

            End If

            If UCase(Mid(XL, 1, 6)) = "REPITA" Then

                LINHA = LINHA + 1
                M(LINHA) = Space(XMARG) & XL
                NUMERO_DA_LINHA(LINHA) = Ind_Linha
                XMARG = XMARG + MARG
                MUDOU = True

            End If

            ' Any keyword starting with FIM closes a level. The clamp keeps an unmatched closer
            ' from giving Space a negative count.
            If UCase(Mid(XL, 1, 3)) = "FIM" Then

                XMARG = XMARG - MARG
                If XMARG < 0 Then XMARG = 0
                LINHA = LINHA + 1
                M(LINHA) = Space(XMARG) & XL
                NUMERO_DA_LINHA(LINHA) = Ind_Linha
                MUDOU = True

            End If

            ' ATEQUE closes a REPITA level the same way FIM closes the other blocks.
            If UCase(Mid(XL, 1, 7)) = "ATEQUE " Or UCase(Mid(XL, 1, 7)) = "ATÉQUE " Then

                XMARG = XMARG - MARG
                If XMARG < 0 Then XMARG = 0
                LINHA = LINHA + 1
                M(LINHA) = Space(XMARG) & XL
                NUMERO_DA_LINHA(LINHA) = Ind_Linha
                MUDOU = True

            End If

            ' The trailing space keeps words like SENAO from being taken as SE.
            If UCase(Mid(XL, 1, 3)) = "SE " Then

                LINHA = LINHA + 1
                M(LINHA) = Space(XMARG) & XL
                NUMERO_DA_LINHA(LINHA) = Ind_Linha


                XMARG = XMARG + MARG
                MUDOU = True

            End If

            If UCase(Mid(XL, 1, 9)) = "ENQUANTO " Then

                LINHA = LINHA + 1
                M(LINHA) = Space(XMARG) & XL
                NUMERO_DA_LINHA(LINHA) = Ind_Linha
                XMARG = XMARG + MARG
                MUDOU = True

            End If

            If UCase(Mid(XL, 1, 5)) = "PARA " Then

                LINHA = LINHA + 1
                M(LINHA) = Space(XMARG) & XL
                NUMERO_DA_LINHA(LINHA) = Ind_Linha
                XMARG = XMARG + MARG
                MUDOU = True

            End If

            If UCase(Mid(XL, 1, 5)) = "CASO " Then

                LINHA = LINHA + 1
                M(LINHA) = Space(XMARG) & XL
                NUMERO_DA_LINHA(LINHA) = Ind_Linha
                XMARG = XMARG + MARG
                MUDOU = True

            End If


            ' Other non-blank lines keep the current indent, and blank lines are dropped, which is
            ' why M indices need NUMERO_DA_LINHA to map back to source lines.
            If MUDOU = False Then
                If XL <> "" Then
                    LINHA = LINHA + 1
                    M(LINHA) = Space(XMARG) & XL
                    NUMERO_DA_LINHA(LINHA) = Ind_Linha
                End If

            End If

            INICIO = P9 + 1
        End While

        INDSE = 0

        ' For each SE, MARG9 is the column of its keyword, which is the indent plus 1. The first
        ' later FIMSE at that same column closes it, and any SENAO at that column before it is
        ' recorded. A nested SE indented to column 7 has its FIMSE at 7, so an outer SE at column
        ' 4 passes over it.
        For i = 1 To LINHA
            X99 = UCase(Trim(M(i)))
            If (Strings.Left(X99, 3) = "SE ") Then

                ' Adding a 301st SE would overflow the tables, so error 1 is reported instead.
                If INDSE = 300 Then
                    A = errado(1, "", i)
                    Exit Function
                End If

                INDSE = INDSE + 1
                N_SE(INDSE) = i

                MARG9 = InStr(1, UCase(M(i)), "SE ")

                For I99 = i + 1 To LINHA

                    X99 = UCase(Trim(M(I99)))
                    If (Strings.Left(X99, 5) = "FIMSE") And (InStr(1, UCase(M(I99)), "FIMSE") = MARG9) Then

                        N_FIMSE(INDSE) = I99
                        Exit For

                    End If
                    If (Strings.Left(X99, 5) = "SENAO" Or Strings.Left(X99, 5) = "SENÃO") And (InStr(1, UCase(M(I99)), "SENAO") = MARG9 Or InStr(1, UCase(M(I99)), "SENÃO") = MARG9) Then

                        N_SENAO(INDSE) = I99

                    End If


                Next


            End If

        Next




        ' An SE with no closer gives error 2 at that SE's line. An SE with no SENAO gets N_SENAO
        ' set to its FIMSE, so both entries are always filled.
        For i = 1 To INDSE
            If N_FIMSE(i) < 1 Then
                A = errado(2, "", N_SE(i))
                Exit Function
            End If
            If N_SENAO(i) < 1 Then
                N_SENAO(i) = N_FIMSE(i)
            End If
        Next

        INDPARA = 0

        For i = 1 To LINHA
            X99 = UCase(Trim(M(i)))

            If (Strings.Left(X99, 5) = "PARA ") Then


                ' More than 30 PARA blocks gives error 42. I999 marks whether a FIMPARA was found
                ' at the same column, and error 43 is reported otherwise.
                If INDPARA = 30 Then
                    A = errado(42, "", i)
                    Exit Function
                End If

                INDPARA = INDPARA + 1
                N_PARA(INDPARA) = i

                MARG9 = InStr(1, UCase(M(i)), "PARA ")
                I999 = 0
                For I99 = i + 1 To LINHA


                    X99 = UCase(Trim(M(I99)))
                    If (Strings.Left(X99, 7) = "FIMPARA") And (InStr(1, UCase(M(I99)), "FIMPARA") = MARG9) Then

                        N_FIMPARA(INDPARA) = I99
                        I999 = 1
                        Exit For

                    End If
                Next
                If I999 = 0 Then
                    A = errado(43, "", i)
                    Exit Function
                End If

            End If


        Next

        ' ENQUANTO blocks use the same limit, column matching and error codes as PARA.
        INDENQ = 0
        For i = 1 To LINHA
            X99 = UCase(Trim(M(i)))
            If (Strings.Left(X99, 9) = "ENQUANTO ") Then

                If INDENQ = 30 Then
                    A = errado(42, "", i)
                    Exit Function
                End If

                INDENQ = INDENQ + 1
                N_ENQ(INDENQ) = i

                MARG9 = InStr(1, UCase(M(i)), "ENQUANTO ")

                I999 = 0
                For I99 = i + 1 To LINHA


                    X99 = UCase(Trim(M(I99)))
                    If (Strings.Left(X99, 11) = "FIMENQUANTO") And (InStr(1, UCase(M(I99)), "FIMENQUANTO") = MARG9) Then

                        N_FIMENQ(INDENQ) = I99
                        I999 = 1
                        Exit For

                    End If

                Next
                If I999 = 0 Then
                    A = errado(43, "", i)
                    Exit Function
                End If

            End If


        Next

        INDREP = 0

        For i = 1 To LINHA
            X99 = UCase(Trim(M(i)))
            ' Appending a space lets a bare trimmed "REPITA" match the seven-character test.
            If (Strings.Left(X99 + " ", 7) = "REPITA ") Then

                If INDREP = 30 Then
                    A = errado(42, "", i)
                    Exit Function
                End If

                INDREP = INDREP + 1
                N_REP(INDREP) = i

                MARG9 = InStr(1, UCase(M(i)), "REPITA")

                I999 = 0
                For I99 = i + 1 To LINHA


                    X99 = UCase(Trim(M(I99)))
                    ' The closer is an ATEQUE, in either spelling, at the REPITA's column.
                    If (Strings.Left(X99, 7) = "ATEQUE " Or Strings.Left(X99, 7) = "ATÉQUE ") And (InStr(1, UCase(M(I99)), "ATEQUE") = MARG9 Or InStr(1, UCase(M(I99)), "ATÉQUE") = MARG9) Then

                        N_FIMREP(INDREP) = I99
                        I999 = 1
                        Exit For

                    End If
                Next
                If I999 = 0 Then
                    A = errado(43, "", i)
                    Exit Function
                End If

            End If

        Next

        ' Each FTECLA hit, found case-insensitively, is selected so its colour can be read. A hit
        ' coloured RGB(0,180,0) is skipped by restarting the search six characters later. The
        ' first hit in any other colour sets flag_ftecla, and running out of hits clears it.
        P99 = 1
        Do
            P9 = InStr(P99, UCase(FrmINTERS.txtalg.Text), "FTECLA")
            If P9 > 0 Then
                FrmINTERS.txtalg.SelectionStart = P9 - 1
                FrmINTERS.txtalg.SelectionLength = 6
                If FrmINTERS.txtalg.SelectionColor = System.Drawing.Color.FromArgb(0, &HB4, 0) Then

                    P99 = P9 + 6

                Else
                    flag_ftecla = True
                    Exit Do
                End If
            Else
                flag_ftecla = False
                Exit Do
            End If



        Loop


        ' The probing selection is cleared before the form is minimized.
        FrmINTERS.txtalg.DeselectAll()
        FrmINTERS.WindowState = FormWindowState.Minimized
        Exit Function
' The error is reported with i, which may still hold a value from an earlier loop.
ERRO:
        A = errado(69, "", i)
        Exit Function
    End Function

End Class
