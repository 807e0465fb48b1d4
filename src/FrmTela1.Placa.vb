' Runs one parsed command of the program's scripting language, picked by the text in COMANDO9,
' with its argument text in EXPR9. The commands cover a delay, showing the board window, opening,
' sending on, reading from and closing a serial port, a beep, and output and servo commands
' written to a USB HID board. Each command's block returns True once it handles the command, so
' the caller can tell a handled command from an unknown one. Board commands put one code in
' BufferOut(1), send the buffer with hidWriteEx and show the new state on FrmPlaca's LED pictures.
' The fields ang1 to ang4 keep each servo's last angle from one call to the next.
Partial Public Class FrmTela1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The result starts as False, so any Exit Function taken before a block sets True reports
    ''' failure. That covers errado errors and a False yCalc after evaluating an argument. A command
    ''' that matches no block also ends with False.
    ''' </summary>
    Function ARD_FUNCOES()
        ARD_FUNCOES = False
        If COMANDO9 = "ATRASE" Then
            ' Refreshing before the blocking Sleep paints any pending drawing first, so the screen
            ' does not freeze in a half-drawn state during the delay.
            Me.Refresh()
            ' The delay is in milliseconds. Val reads the leading number of the text, so an
            ' argument with no leading number gives 0 and no pause.
            System.Threading.Thread.Sleep(Val(EXPR9))
            ARD_FUNCOES = True

            Exit Function
        End If

        '                                              MOSTRA_PLACA; OK
        If COMANDO9 = "MOSTRA_PLACA" Then
            placa = 1
            ' Centers the pair of windows side by side. For example, with a 1920-wide screen, this
            ' form 800 wide and FrmPlaca 399 wide, Left = (1920 - 800 - 399 - 1) / 2 = 360.
            Me.Top = (My.Computer.Screen.Bounds.Size.Height - Me.Height) / 2
            Me.Left = (My.Computer.Screen.Bounds.Size.Width - Me.Width - FrmPlaca.Width - 1) / 2
            FrmPlaca.Top = Me.Top
            ' The board window sits 1 pixel to the right of this form. In the example above it
            ' starts at 360 + 800 + 1 = 1161 and ends at 1560, which leaves 360 pixels free on
            ' each side.
            FrmPlaca.Left = Me.Left + Me.Width + 1
            FrmPlaca.Show()
            FrmPlaca.Refresh()
            ' Showing FrmPlaca takes the focus, so it is handed back to the main form.
            Me.Focus()
            ARD_FUNCOES = True
            Exit Function
        End If
        '.........................   ABRA_SERIAL
        If COMANDO9 = "ABRA_SERIAL" Then

            ' "nenhuma" (at the start), "" (after Atualizar) or a rate of 0 means no port has been
            ' configured, so error 79 is raised and False is returned.
            If NomePortaSerial = "nenhuma" Or NomePortaSerial = "" Or BaudPortaSerial = 0 Then
                A = errado(79, "", i)
                Exit Function
            End If

            MSComm1.PortName = NomePortaSerial
            MSComm1.BaudRate = BaudPortaSerial
            ' Closing first means Open always runs on a closed port, even when ABRA_SERIAL is run
            ' twice.
            If MSComm1.IsOpen Then MSComm1.Close()
            MSComm1.Open()
            ARD_FUNCOES = True

            Exit Function
        End If
        '.........................   ENVIE_SERIAL
        If COMANDO9 = "ENVIE_SERIAL" Then
            ' The trailing spaces pad the argument. They are dropped later, either by Mid after a
            ' closing quote or by Trim on a variable name.
            EXPR9 = EXPR9 & "     "
            ' A leading double quote marks a literal. For example, "OLA" followed by the padding
            ' finds the closing quote at 5, and Mid(EXPR9, 2, 3) gives OLA. A missing closing
            ' quote raises error 23.
            If Strings.Left(EXPR9, 1) = "" & Chr(34) & "" Then
                P9 = InStr(2, EXPR9, "" & Chr(34) & "")
                If P9 = 0 Then
                    A = errado(23, "", i)
                    Exit Function
                Else
                    EXPR9 = Mid(EXPR9, 2, P9 - 2)
                End If
            Else
                ' Without a quote the argument must name a variable. An empty name raises error
                ' 23. A variable whose XTIPOVAR is not 2 raises error 35. Otherwise the text sent
                ' is VALOR_CHAR(XINDVAR).
                EXPR9 = Trim(EXPR9)
                If Len(EXPR9) < 1 Then
                    A = errado(23, "", i)
                    Exit Function
                End If
                A = localiza_variavel(EXPR9)
                If XTIPOVAR <> 2 Then
                    A = errado(35, EXPR9, i)
                    Exit Function
                End If
                EXPR9 = VALOR_CHAR(XINDVAR)
            End If

            ' A carriage return is added to the text, and then WriteLine adds the port's own line
            ' terminator, so the device receives both.
            MSComm1.WriteLine(EXPR9 & Chr(13))

            ARD_FUNCOES = True

            Exit Function
        End If
        '.........................   RECEBA_SERIAL$
        If COMANDO9 = "RECEBA_SERIAL" Then
            EXPR9 = Trim(EXPR9)
            ' An empty argument reads nothing and leaves the receive buffer untouched, but the
            ' command still returns True.
            If EXPR9 <> "" Then
                A = localiza_variavel(EXPR9)
                If XTIPOVAR <> 2 Then
                    A = errado(35, EXPR9, i)
                    Exit Function
                End If
                ' ReadExisting takes whatever is buffered right now, which may be nothing. It does
                ' not wait for a full line.
                RECEBIDO_SERIAL = MSComm1.ReadExisting

                ' The target variable is cleared first, so it ends up empty when nothing has
                ' arrived.
                VALOR_CHAR(XINDVAR) = ""
                If RECEBIDO_SERIAL.Length > 0 Then
                    ' Text is kept only when its first character's code is above 32. Input that
                    ' starts with a space or a control character, such as a leftover CR or LF,
                    ' leaves the variable empty.
                    If Asc(RECEBIDO_SERIAL) > 32 Then VALOR_CHAR(XINDVAR) = RECEBIDO_SERIAL
                End If

            End If

            ARD_FUNCOES = True

            Exit Function
        End If
        '.........................   FECHE_SERIAL
        If COMANDO9 = "FECHE_SERIAL" Then
            ' The IsOpen check makes closing a port that is already closed do nothing.
            If MSComm1.IsOpen Then MSComm1.Close()
            ARD_FUNCOES = True

            Exit Function
        End If
        '.........................   SOM
        If COMANDO9 = "SOM" Then
            ' The argument must be two parts split by a comma, and a missing comma raises error
            ' 24. For example, "440, 200" gives L91 = "440" for the frequency and EXPR9 = " 200"
            ' for the duration.
            P9 = InStr(1, EXPR9, ",")
            If P9 = 0 Then
                A = errado(24, "", i)
                Exit Function
            End If
            L91 = Trim(Strings.Left(EXPR9, P9 - 1))
            EXPR9 = Mid(EXPR9, P9 + 1, Len(EXPR9) - P9)

            EXPR99 = Trim(L91)
            ' An empty part falls back to 99 for the frequency, and for the duration below.
            pontox8 = 99
            If EXPR99 <> "" Then
                ' A first character with code above 64 ('A' or later) is treated as a variable
                ' name and its value is taken from yVal. Anything else, such as a digit, is
                ' evaluated as a number by Xdec.
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Exit Function
                    pontox8 = yVal
                Else
                    pontox8 = Xdec(EXPR99)
                    If yCalc = False Then Exit Function
                End If
            End If
            EXPR99 = Trim(EXPR9)
            pontox9 = 99
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Exit Function
                    pontox9 = yVal
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Exit Function
                End If
            End If

            ' Console.Beep takes the frequency in hertz and the duration in milliseconds, and
            ' blocks until the sound ends.
            Console.Beep(pontox8, pontox9)

            ARD_FUNCOES = True

            Exit Function
        End If

        '.........................   Placa ....................
        If COMANDO9 = "P_SAIDAS" Or COMANDO9 = "P_SAÍDAS" Then
            ' The result is set True before parsing. That is why the two failure exits below must
            ' reset it to False themselves, unlike the other commands.
            ARD_FUNCOES = True
            EXPR99 = Trim(EXPR9)
            ' With no argument, 99 (binary 1100011) is used. It turns on outputs 0, 1, 5 and 6 and
            ' turns off outputs 2, 3, 4 and 7.
            pontox9 = 99

            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then        '' VARIAVEL
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then ARD_FUNCOES = False : Exit Function
                    pontox9 = yVal
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then ARD_FUNCOES = False : Exit Function
                End If
            End If
            ' The value is handled bit by bit, lowest bit first, one bit for each of outputs 0 to
            ' 7. For output k, code 2k+1 turns it on and code 2k+2 turns it off. For example, 5
            ' (binary 101) sends 1, 4, 5 and then 8, 10, 12, 14, 16.
            If pontox9 Mod 2 = 0 Then
                BufferOut(1) = 2 'Valor integer que desliga o led
                FrmPlaca.pctled0.Visible = False
            Else
                BufferOut(1) = 1 'Valor integer que liga o led
                FrmPlaca.pctled0.Visible = True
            End If

            ' The buffer is passed from element 0, and element 1 carries the command code. Eight
            ' writes go out, one for each output, even for outputs whose state does not change.
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            FrmPlaca.Refresh()
            ' Int after the division drops the bit just handled. For example, 5 becomes 2, then 1,
            ' then 0.
            pontox9 = Int(pontox9 / 2)
            If pontox9 Mod 2 = 0 Then
                BufferOut(1) = 4 'Valor integer que desliga o led
                FrmPlaca.pctled1.Visible = False
            Else
                BufferOut(1) = 3 'Valor integer que liga o led
                FrmPlaca.pctled1.Visible = True
            End If
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            FrmPlaca.Refresh()
            pontox9 = Int(pontox9 / 2)
            If pontox9 Mod 2 = 0 Then
                BufferOut(1) = 6 'Valor integer que desliga o led
                FrmPlaca.pctled2.Visible = False
            Else
                BufferOut(1) = 5 'Valor integer que liga o led
                FrmPlaca.pctled2.Visible = True
            End If

            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            FrmPlaca.Refresh()
            pontox9 = Int(pontox9 / 2)
            If pontox9 Mod 2 = 0 Then
                BufferOut(1) = 8 'Valor integer que desliga o led
                FrmPlaca.pctled3.Visible = False
            Else
                BufferOut(1) = 7 'Valor integer que liga o led
                FrmPlaca.pctled3.Visible = True
            End If

            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            FrmPlaca.Refresh()
            pontox9 = Int(pontox9 / 2)
            If pontox9 Mod 2 = 0 Then
                BufferOut(1) = 10 'Valor integer que desliga o led
                FrmPlaca.pctled4.Visible = False
            Else
                BufferOut(1) = 9 'Valor integer que liga o led
                FrmPlaca.pctled4.Visible = True
            End If

            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            FrmPlaca.Refresh()
            pontox9 = Int(pontox9 / 2)
            If pontox9 Mod 2 = 0 Then
                BufferOut(1) = 12 'Valor integer que desliga o led
                FrmPlaca.pctled5.Visible = False
            Else
                BufferOut(1) = 11 'Valor integer que liga o led
                FrmPlaca.pctled5.Visible = True
            End If

            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            FrmPlaca.Refresh()
            pontox9 = Int(pontox9 / 2)
            If pontox9 Mod 2 = 0 Then
                BufferOut(1) = 14 'Valor integer que desliga o led
                FrmPlaca.pctled6.Visible = False
            Else
                BufferOut(1) = 13 'Valor integer que liga o led
                FrmPlaca.pctled6.Visible = True
            End If

            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            FrmPlaca.Refresh()
            pontox9 = Int(pontox9 / 2)
            If pontox9 Mod 2 = 0 Then
                BufferOut(1) = 16 'Valor integer que desliga o led
                FrmPlaca.pctled7.Visible = False
            Else
                BufferOut(1) = 15 'Valor integer que liga o led
                FrmPlaca.pctled7.Visible = True
            End If

            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            FrmPlaca.Refresh()
            ' This block returns the True set at its start.
            Exit Function
        End If
        '...................        LIGA_SAIDA   3AGOSTO
        If COMANDO9 = "LIGA_SAIDA" Or COMANDO9 = "LIGA_SAÍDA" Then
            EXPR99 = Trim(EXPR9)
            ' With no argument the default 99 matches no Case. Likewise, any value outside 0 to 7
            ' sends nothing and changes no LED, yet the command still returns True.
            pontox9 = 99
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then        '' VARIAVEL
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Exit Function
                    pontox9 = yVal
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Exit Function
                End If
            End If
            ' Only output k's "on" code 2k+1 is sent, so the other outputs keep their state. This
            ' differs from P_SAIDAS, which rewrites all eight.
            Select Case pontox9
                Case 0
                    BufferOut(1) = 1 'Liguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled0.Visible = True
                Case 1
                    BufferOut(1) = 3 'Liguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled1.Visible = True
                Case 2
                    BufferOut(1) = 5 'Liguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled2.Visible = True
                Case 3
                    BufferOut(1) = 7 'Liguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled3.Visible = True
                Case 4
                    BufferOut(1) = 9 'Liguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled4.Visible = True
                Case 5
                    BufferOut(1) = 11 'Liguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled5.Visible = True
                Case 6
                    BufferOut(1) = 13 'Liguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled6.Visible = True
                Case 7
                    BufferOut(1) = 15 'Liguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled7.Visible = True
            End Select
            FrmPlaca.Refresh()

            ARD_FUNCOES = True

            Exit Function
        End If

        '...................        SERVO_MOTOR_1
        If COMANDO9 = "SERVO_MOTOR_1" Then
            EXPR99 = Trim(EXPR9)
            ' An empty argument means angle 0.
            pontox9 = 0
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then        '' VARIAVEL
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Exit Function
                    pontox9 = yVal
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Exit Function
                End If
            End If
            ' Only the upper bound is clamped. A negative angle is not corrected.
            If pontox9 > 180 Then pontox9 = 180
            ' Servo 1 codes are angle/3 + 64. For example, 90 gives 94 and 180 gives 124, so
            ' angles 0 to 180 use 64 to 124, above the output codes 1 to 16.
            BufferOut(1) = (pontox9 / 3) + 64
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            ' The board LED for this servo blinks for 100 ms to show that a command was sent. The
            ' blink blocks the UI thread.
            FrmPlaca.pctled0.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(100)
            FrmPlaca.pctled0.Visible = False
            ' The stored angle is what the LSERVO command for this servo sends first next time, so
            ' it must be updated only after this send.
            ang1 = pontox9

            ARD_FUNCOES = True

            Exit Function
        End If
        '...................        LSERVO_MOTOR_1
        If COMANDO9 = "LSERVO_MOTOR_1" Then
            EXPR99 = Trim(EXPR9)
            pontox9 = 0
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then        '' VARIAVEL
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Exit Function
                    pontox9 = yVal
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Exit Function
                End If
            End If
            ' The sequence is code &H1A, then the previous angle from ang1, then the new angle,
            ' with 100 ms between writes. If no angle has been set yet, ang1's current value is
            ' sent as the previous angle.
            BufferOut(1) = &H1A
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            System.Threading.Thread.Sleep(100)
            BufferOut(1) = (ang1 / 3) + 64
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            System.Threading.Thread.Sleep(100)
            ' The clamp is applied only to the new angle. The previous angle was already clamped
            ' when it was stored.
            If pontox9 > 180 Then pontox9 = 180
            BufferOut(1) = (pontox9 / 3) + 64
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            FrmPlaca.pctled0.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(100)
            FrmPlaca.pctled0.Visible = False
            ang1 = pontox9

            ARD_FUNCOES = True

            Exit Function
        End If

        '...................        SERVO_MOTOR_2
        If COMANDO9 = "SERVO_MOTOR_2" Then
            EXPR99 = Trim(EXPR9)
            pontox9 = 0
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then        '' VARIAVEL
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Exit Function
                    pontox9 = yVal
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Exit Function
                End If
            End If
            If pontox9 > 180 Then pontox9 = 180
            ' Servo 2 uses offset 128. Angles 0 to 180 map to 128 to 188, so they never overlap
            ' servo 1's range.
            BufferOut(1) = (pontox9 / 3) + 128
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            FrmPlaca.pctled1.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(100)
            FrmPlaca.pctled1.Visible = False
            ang2 = pontox9

            ARD_FUNCOES = True

            Exit Function
        End If
        '...................        LSERVO_MOTOR_2
        If COMANDO9 = "LSERVO_MOTOR_2" Then
            EXPR99 = Trim(EXPR9)
            pontox9 = 0
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then        '' VARIAVEL
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Exit Function
                    pontox9 = yVal
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Exit Function
                End If
            End If
            BufferOut(1) = &H1A
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            System.Threading.Thread.Sleep(100)
            ' The previous angle for servo 2 is re-sent with the same +128 encoding before the new
            ' one.
            BufferOut(1) = (ang2 / 3) + 128
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            System.Threading.Thread.Sleep(100)
            If pontox9 > 180 Then pontox9 = 180
            BufferOut(1) = (pontox9 / 3) + 128
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            FrmPlaca.pctled1.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(100)
            FrmPlaca.pctled1.Visible = False
            ang2 = pontox9
            ARD_FUNCOES = True

            Exit Function
        End If
        '...................        SERVO_MOTOR_3
        If COMANDO9 = "SERVO_MOTOR_3" Then
            EXPR99 = Trim(EXPR9)
            pontox9 = 0
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then        '' VARIAVEL
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Exit Function
                    pontox9 = yVal
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Exit Function
                End If
            End If
            If pontox9 > 180 Then pontox9 = 180
            ' Servo 3 uses offset 192. Angles 0 to 180 map to 192 to 252, and 180 gives 252.
            BufferOut(1) = (pontox9 / 3) + 192
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            FrmPlaca.pctled2.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(100)
            FrmPlaca.pctled2.Visible = False
            ang3 = pontox9

            ARD_FUNCOES = True

            Exit Function
        End If

        '...................        LSERVO_MOTOR_3
        If COMANDO9 = "LSERVO_MOTOR_3" Then
            EXPR99 = Trim(EXPR9)
            pontox9 = 0
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then        '' VARIAVEL
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Exit Function
                    pontox9 = yVal
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Exit Function
                End If
            End If
            BufferOut(1) = &H1A
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            System.Threading.Thread.Sleep(100)
            ' The previous angle from ang3 is re-sent with the +192 encoding before the new angle.
            BufferOut(1) = (ang3 / 3) + 192
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            System.Threading.Thread.Sleep(100)
            If pontox9 > 180 Then pontox9 = 180
            BufferOut(1) = (pontox9 / 3) + 192
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            FrmPlaca.pctled2.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(100)
            FrmPlaca.pctled2.Visible = False
            ang3 = pontox9

            ARD_FUNCOES = True

            Exit Function
        End If
        '...................        SERVO_MOTOR_4
        If COMANDO9 = "SERVO_MOTOR_4" Then
            EXPR99 = Trim(EXPR9)
            pontox9 = 0
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then        '' VARIAVEL
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Exit Function
                    pontox9 = yVal
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Exit Function
                End If
            End If
            If pontox9 > 180 Then pontox9 = 180
            ' Servo 4 uses a coarser step: angle/6 + 32. Angles 0 to 180 map to 32 to 62, so 90
            ' gives 47. This range stays clear of the output codes, &H1A (26) and the other
            ' servos' ranges.
            BufferOut(1) = (pontox9 / 6) + 32
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            FrmPlaca.pctled3.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(100)
            FrmPlaca.pctled3.Visible = False
            ang4 = pontox9

            ARD_FUNCOES = True

            Exit Function
        End If
        '...................        LSERVO_MOTOR_4
        If COMANDO9 = "LSERVO_MOTOR_4" Then
            EXPR99 = Trim(EXPR9)
            pontox9 = 0
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then        '' VARIAVEL
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Exit Function
                    pontox9 = yVal
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Exit Function
                End If
            End If
            BufferOut(1) = &H1A
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            System.Threading.Thread.Sleep(100)
            ' The previous angle is re-sent with the same /6 + 32 encoding, so a change to the
            ' formula must be made in all three places in this block.
            BufferOut(1) = (ang4 / 6) + 32
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            System.Threading.Thread.Sleep(100)
            If pontox9 > 180 Then pontox9 = 180
            BufferOut(1) = (pontox9 / 6) + 32
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            FrmPlaca.pctled3.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(100)
            FrmPlaca.pctled3.Visible = False
            ang4 = pontox9

            ARD_FUNCOES = True

            Exit Function
        End If

        '...................        DESLIGA_SAIDA
        If COMANDO9 = "DESLIGA_SAIDA" Or COMANDO9 = "DESLIGA_SAÍDA" Then
            EXPR99 = Trim(EXPR9)
            ' As in LIGA_SAIDA, no argument or a value outside 0 to 7 sends nothing, yet the
            ' command still returns True.
            pontox9 = 99
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then        '' VARIAVEL
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Exit Function
                    pontox9 = yVal
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Exit Function
                End If
            End If
            ' Only output k's "off" code 2k+2 is sent, and its LED picture is hidden. All other
            ' outputs are left as they were.
            Select Case pontox9
                Case 0
                    BufferOut(1) = 2 'Desliguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled0.Visible = False
                Case 1
                    BufferOut(1) = 4 'Desliguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled1.Visible = False
                Case 2
                    BufferOut(1) = 6 'Desliguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled2.Visible = False
                Case 3
                    BufferOut(1) = 8 'Desliguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled3.Visible = False
                Case 4
                    BufferOut(1) = 10 'Desliguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled4.Visible = False
                Case 5
                    BufferOut(1) = 12 'Desliguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled5.Visible = False
                Case 6
                    BufferOut(1) = 14 'Desliguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled6.Visible = False
                Case 7
                    BufferOut(1) = 16 'Desliguei o led
                    HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
                    FrmPlaca.pctled7.Visible = False
            End Select
            FrmPlaca.Refresh()

            ARD_FUNCOES = True
            Exit Function
        End If

        '.........................................................................
        ARD_FUNCOES = False
    End Function
End Class
