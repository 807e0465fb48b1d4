' Part of FrmTela1 that prints text on the text screen and on the graph, ends a program run, and
' drives the USB board panel FrmPlaca. escreva and Graf_escreva put a leading zero on bare
' decimals before printing, then advance a column counter by the characters added. OnPlugged and
' OnUnplugged match vendor and product IDs, switch FrmPlaca controls and timers, and set the
' shared USBConect flag; OnRead copies incoming bytes into the sensor fields. Closing the form
' stops the timers, sends one last byte to the board, disconnects HID and shows FrmINTERS again.
' SAIDA reaches that same path through Me.Close.
Imports System.Threading
Partial Public Class FrmTela1
    Inherits System.Windows.Forms.Form

#Region "Declaração de Funções e Variáveis da USB for Bebop"

#End Region
#Region "Declaração de variáveis para Zoom"
#End Region

    ''' <summary>
    ''' Prints etexto at row elinha, column ecoluna. Before printing, text that starts with "-." or
    ''' with "." and a digit gets a zero added, so "-.5" becomes "-0.5" and ".25" becomes "0.25".
    ''' Always returns True.
    ''' </summary>
    Public Function escreva(ByVal elinha As Object, ByVal ecoluna As Object, ByVal etexto As Object, ByVal ecor As Object) As Object
        ' Set to 1 when a zero was inserted, so COLUNA9 then moves one column further to cover the
        ' extra character.
        Dim d As Object = 0
        ' The length check makes sure Mid(etexto, 2, 1) exists. One-character text is printed
        ' unchanged.
        If Len(etexto) > 1 Then
            If Strings.Left(etexto, 2) = "-." Then
                etexto = "-0." & Strings.Right(etexto, Len(etexto) - 2)
                d = 1
            End If
            ' Asc between 48 and 57 means the second character is a digit '0' to '9'. So ".x" is
            ' left alone. Text already fixed by the "-." rule starts with "-", so this branch does
            ' not run again on it.
            If Strings.Left(etexto, 1) = "." And Asc(Mid(etexto, 2, 1)) > 47 And Asc(Mid(etexto, 2, 1)) < 58 Then
                etexto = "0" & etexto
                d = 1
            End If
        End If
        Escreva_Tela(etexto, elinha, ecoluna, ecor)
        COLUNA9 = COLUNA9 + d
        COLUNATUAL = COLUNA9
        Return True
    End Function

    ''' <summary>
    ''' Works like escreva but for a graph position. Graf_X is advanced instead of COLUNA9. Any
    ''' runtime error in these steps jumps to L0, and the function then returns False instead of
    ''' raising.
    ''' </summary>
    Public Function Graf_escreva(ByVal egrafx As Object, ByVal egrafy As Object, ByVal etexto As Object, ByVal ecor As Object) As Object
        Dim e As Object = 0
        On Error GoTo L0
        If Len(etexto) > 1 Then
            If Strings.Left(etexto, 2) = "-." Then
                etexto = "-0." & Strings.Right(etexto, Len(etexto) - 2)
                e = 1
            End If
            If Strings.Left(etexto, 1) = "." And Asc(Mid(etexto, 2, 1)) > 47 And Asc(Mid(etexto, 2, 1)) < 58 Then
                etexto = "0" & etexto
                e = 1
            End If
        End If
        Graf_Escreva_Tela(etexto, egrafx, egrafy, ecor)
        Graf_escreva = True
        Graf_X = Graf_X + e
        Exit Function
L0:
        Graf_escreva = False
    End Function

    ''' <summary>
    ''' Ends the run: it marks the run as executed and no longer executing, closes the board panel
    ''' if it is open, and restores the editor with the caret at the start. Me.Close then raises
    ''' FormClosed, whose handler does the USB shutdown.
    ''' </summary>
    Public Function SAIDA() As Object
        executou = True
        executando = False
        If (placa = 1) Then
            FrmPlaca.Close()
        End If
        FrmINTERS.WindowState = FormWindowState.Maximized
        FrmINTERS.txtalg.SelectionStart = 0
        FrmINTERS.txtalg.SelectionLength = 0
        Me.Close()
    End Function

    ''' <summary>
    ''' Clicking the start label hides the label and the image and runs the program. If executa
    ''' leaves RETORNA not True, the form exits through SAIDA. RETORNA is then reset to True for the
    ''' next run.
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

        Call Separa_Linhas_Concatenadas()
        executando = False
        iniciourotina = False
        image1.Visible = False
        Label1.Visible = False
        Call executa()
        If RETORNA <> True Then
            Call SAIDA()
        End If
        RETORNA = True
    End Sub

#Region "Funções e Sub-rotinas da USB for Bebop"
    ''' <summary>
    ''' Runs only when the plugged device matches VendorID and ProductID. The animation lights LED
    ''' pairs 0/7, 1/6, 2/5 and 3/4 moving inward, then moving back out, then lights all eight, with
    ''' a pause of t ms after each step.
    ''' </summary>
    Public Sub OnPlugged(ByVal pHandle As Integer)
        'Este evento é disparado somente quando um
        'dispositivo é conectado a porta USB

        If ((hidGetVendorID(pHandle) = VendorID) And (hidGetProductID(pHandle) = ProductID)) Then
            FrmPlaca.pctledpower.Visible = True
            FrmPlaca.pctreset.Visible = False
            FrmPlaca.lblanalog1.Visible = True
            FrmPlaca.lblanalog2.Visible = True
            FrmPlaca.lblanalog3.Visible = True
            FrmPlaca.lbldig1.Visible = True
            FrmPlaca.lbldig2.Visible = True
            FrmPlaca.lbldig3.Visible = True
            FrmPlaca.lbldig4.Visible = True
            FrmPlaca.Refresh()
            ' Sleep blocks this thread, so every step calls Refresh first; without it the LEDs
            ' would never be painted between pauses. The nine pauses of 100 ms hold the handler
            ' for about 0.9 s.
            t = 100
            FrmPlaca.pctled0.Visible = True
            FrmPlaca.pctled7.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(t)
            FrmPlaca.pctled0.Visible = False
            FrmPlaca.pctled7.Visible = False
            FrmPlaca.pctled1.Visible = True
            FrmPlaca.pctled6.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(t)
            FrmPlaca.pctled1.Visible = False
            FrmPlaca.pctled6.Visible = False
            FrmPlaca.pctled2.Visible = True
            FrmPlaca.pctled5.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(t)
            FrmPlaca.pctled2.Visible = False
            FrmPlaca.pctled5.Visible = False
            FrmPlaca.pctled3.Visible = True
            FrmPlaca.pctled4.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(t)
            FrmPlaca.pctled3.Visible = False
            FrmPlaca.pctled4.Visible = False
            FrmPlaca.pctled2.Visible = True
            FrmPlaca.pctled5.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(t)
            FrmPlaca.pctled2.Visible = False
            FrmPlaca.pctled5.Visible = False
            FrmPlaca.pctled1.Visible = True
            FrmPlaca.pctled6.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(t)
            FrmPlaca.pctled1.Visible = False
            FrmPlaca.pctled6.Visible = False
            FrmPlaca.pctled0.Visible = True
            FrmPlaca.pctled7.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(t)
            FrmPlaca.pctled0.Visible = False
            FrmPlaca.pctled7.Visible = False
            FrmPlaca.pctled0.Visible = True
            FrmPlaca.pctled1.Visible = True
            FrmPlaca.pctled2.Visible = True
            FrmPlaca.pctled3.Visible = True
            FrmPlaca.pctled4.Visible = True
            FrmPlaca.pctled5.Visible = True
            FrmPlaca.pctled6.Visible = True
            FrmPlaca.pctled7.Visible = True
            FrmPlaca.Refresh()
            System.Threading.Thread.Sleep(t)
            FrmPlaca.Refresh()
            FrmPlaca.pctled0.Visible = False
            FrmPlaca.pctled1.Visible = False
            FrmPlaca.pctled2.Visible = False
            FrmPlaca.pctled3.Visible = False
            FrmPlaca.pctled4.Visible = False
            FrmPlaca.pctled5.Visible = False
            FrmPlaca.pctled6.Visible = False
            FrmPlaca.pctled7.Visible = False
            FrmPlaca.Refresh()
            ' Timers start only after the animation, and USBConect = 1 marks the board as
            ' connected.
            Timer1.Enabled = True
            USBConect = 1
            Timer2.Enabled = True
        End If
        FrmPlaca.Refresh()
    End Sub

    ''' <summary>
    ''' Undoes OnPlugged for the matching device. It clears USBConect, hides every indicator, shows
    ''' the reset picture, and stops Timer_Digital, Timer_analog and Timer2.
    ''' </summary>
    Public Sub OnUnplugged(ByVal pHandle As Integer)
        'Este evento é disparado somente quando um
        'dispositivo é desconectado da porta USB

        If ((hidGetVendorID(pHandle) = VendorID) And (hidGetProductID(pHandle) = ProductID)) Then
            USBConect = 0
            FrmPlaca.pctdig1.Visible = False
            FrmPlaca.pctdig2.Visible = False
            FrmPlaca.pctdig3.Visible = False
            FrmPlaca.pctdig4.Visible = False
            FrmPlaca.pctled0.Visible = False
            FrmPlaca.pctled1.Visible = False
            FrmPlaca.pctled2.Visible = False
            FrmPlaca.pctled3.Visible = False
            FrmPlaca.pctled4.Visible = False
            FrmPlaca.pctled5.Visible = False
            FrmPlaca.pctled6.Visible = False
            FrmPlaca.pctled7.Visible = False
            FrmPlaca.pctledpower.Visible = False
            FrmPlaca.pctreset.Visible = True
            FrmPlaca.lblanalog1.Visible = False
            FrmPlaca.lblanalog2.Visible = False
            FrmPlaca.lblanalog3.Visible = False
            FrmPlaca.lbldig1.Visible = False
            FrmPlaca.lbldig2.Visible = False
            FrmPlaca.lbldig3.Visible = False
            FrmPlaca.lbldig4.Visible = False
            FrmPlaca.Refresh()
            Timer_Digital.Enabled = False
            Timer_analog.Enabled = False
            Timer2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Used when no handle comes with the event: it looks the device up by VendorID and ProductID
    ''' and turns read notification back on.
    ''' </summary>
    Public Sub OnChanged()
        'Este evento é disparado somente quando um
        'dispositivo é conectado ou desconectado do USB.
        'Usado quando não é possível identificar o pHandle
        'do dispositivo USB, de acordo com a documentação.
        hidSetReadNotify(hidGetHandle(VendorID, ProductID), True)
    End Sub

    ''' <summary>
    ''' hidRead fills BufferIn from element 0. Bytes 2 to 4 hold the three analog sensors and bytes
    ''' 5 to 8 hold the four digital inputs. The fields are updated even when the panel is closed;
    ''' only the labels depend on placa = 1.
    ''' </summary>
    Public Sub OnRead(ByVal pHandle As Integer)
        'Esse evento é disparado somente quando alguma informação é recebida via USB

        If hidRead(pHandle, BufferIn(0)) Then

            Sensor1 = BufferIn(2)
            Sensor2 = BufferIn(3)
            Sensor3 = BufferIn(4)
            EntDig1 = BufferIn(5)
            EntDig2 = BufferIn(6)
            EntDig3 = BufferIn(7)
            EntDig4 = BufferIn(8)
            If (placa = 1) Then

                ' Str puts a leading space before non-negative numbers. Trim removes it for the
                ' digital labels, while the analog labels keep it.
                FrmPlaca.lbldig1.Text = Trim(Str(EntDig1))
                FrmPlaca.lbldig2.Text = Trim(Str(EntDig2))
                FrmPlaca.lbldig3.Text = Trim(Str(EntDig3))
                FrmPlaca.lbldig4.Text = Trim(Str(EntDig4))
                FrmPlaca.lblanalog1.Text = Str(Int(Sensor1))
                FrmPlaca.lblanalog2.Text = Str(Int(Sensor2))
                FrmPlaca.lblanalog3.Text = Str(Int(Sensor3))

            End If
            FrmPlaca.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Sends a report whose first two bytes are 0 and 10, passing BufferOut(0) so the call starts
    ''' at the buffer's first element.
    ''' </summary>
    Public Sub WriteSomeData()
        'Envia dados para a USB.

        BufferOut(0) = 0
        BufferOut(1) = 10
        hidWriteEx(VendorID, ProductID, BufferOut(0))
    End Sub

#End Region

#Region "Funções de leitura e saída para audio da USB for Bebop"

#End Region
    ''' <summary>
    ''' Stops the polling timers before the last write, so no timer touches the device while it is
    ''' being disconnected. BufferOut(1) = 24 is written with whatever BufferOut(0) already holds.
    ''' </summary>
    Private Sub FrmTela1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Timer_Digital.Enabled = False
        Timer_analog.Enabled = False
        Timer2.Enabled = False
        BufferOut(1) = 24
        hidWriteEx(VendorID, ProductID, BufferOut(0))
        DisconnectFromHID()

        executou = True
        If (placa = 1) Then
            FrmPlaca.Close()
        End If

        FrmINTERS.WindowState = FormWindowState.Maximized
        FrmINTERS.txtalg.SelectionStart = 0
        FrmINTERS.txtalg.SelectionLength = 0
        FrmINTERS.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Converts the pointer position to graph units. With XMAX = 400, Xescala = 10, XCENTRO = 200
    ''' and e.X = 300: X_aux = 15, the centre is 10, so xx = 5. Y is subtracted the other way round,
    ''' so points above the centre come out positive; with YCENTRO = 200 and e.Y = 100, yy = 5. The
    ''' "##0" format rounds to a whole number.
    ''' </summary>
    Private Sub pctTela_MouseMove(sender As Object, e As MouseEventArgs) Handles pctTela.MouseMove

        'Efetua os comculos para a mudanca de escala do grafico
        X_aux = Xescala * e.X / (XMAX / 2)
        Y_aux = Yescala * e.Y / (YMAX / 2)

        Zero_aux = Xescala * XCENTRO / (XMAX / 2) 'Centraliza o eixo X

        xx = Format(X_aux - Zero_aux, "##0")

        Zero_aux = Yescala * YCENTRO / (YMAX / 2) 'Centraliza o eixo Y
        yy = Format(Zero_aux - Y_aux, "##0")
        lblcoordenada.Text = "Escala da grade: 1:" & tescala & "   |   Coordenada: (" & xx & " , " & yy & ")"
    End Sub

    ''' <summary>
    ''' Same mapping as pctTela_MouseMove, so the grid and the drawing report the same coordinate.
    ''' Change both together.
    ''' </summary>
    Private Sub pctgrade_MouseMove(sender As Object, e As MouseEventArgs) Handles pctgrade.MouseMove
        X_aux = Xescala * e.X / (XMAX / 2)
        Y_aux = Yescala * e.Y / (YMAX / 2)

        Zero_aux = Xescala * XCENTRO / (XMAX / 2) 'Centraliza o eixo X

        xx = Format(X_aux - Zero_aux, "##0")

        Zero_aux = Yescala * YCENTRO / (YMAX / 2) 'Centraliza o eixo Y
        yy = Format(Zero_aux - Y_aux, "##0")
        lblcoordenada.Text = "Escala da grade: 1:" & tescala & "   |   Coordenada: (" & xx & " , " & yy & ")"

    End Sub
End Class
