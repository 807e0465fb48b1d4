' Runs an interpreted program on a text-and-graphics console form. Clicking the start image splits
' the source into numbered statements and calls executa; keys, timers and the console button
' resume it afterwards. All drawing goes to the shared bitmap Gbitmap through GTela, which is
' created on the first draw (primeiravez) or by Limpa_Tela and is shown by assigning it to
' pctTela.Image after each draw. Text is placed by character cell and graphs by a centred
' coordinate system set up in Load. Colours are indexes 0 to 15 into three parallel tables, which
' Cores fills from colour names.
Imports System.IO.Ports
Imports System
Imports System.io
Imports System.Runtime.InteropServices
Partial Public Class FrmTela1
    Inherits System.Windows.Forms.Form







    ''' <summary>
    ''' Every key press is stored in tecla, teclaf and teclaf_char before anything else, so the
    ''' interpreter can read the last key whatever state it is in. A paused program takes the key
    ''' only as a signal to resume, and the handler leaves before any input handling.
    ''' </summary>
    Private Sub FrmTela1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        tecla = Asc(e.KeyChar)
        teclaf_char = e.KeyChar
        teclaf = tecla
        text1.Text = e.KeyChar
        If pausa Then
            executando = True
            Call executa()
            Exit Sub
        Else
            If SaidaComErro Then
                Call SAIDA()
            End If

        End If


        ' While a read is active (rec.ativado), keys are echoed on row LINHA9 with an underscore
        ' as cursor, and xcolatual counts the characters typed after colunainicial.
        If rec.ativado Then
            ' Enter erases the cursor by drawing it in the text background colour, ends the read
            ' and hands control back to executa with the collected rec.valor.
            If tecla = 13 Then
                Call Escreva_Tela("_", LINHA9, COLUNATUAL, FUNDO_LETRA_DEFINIDO)
                rec.ativado = False
                RETORNA = False
                Call executa()
            Else
                If tecla > 31 Then
                    ' Printable characters are taken only when ftecla is not set. Each one is
                    ' appended, the old cursor is erased, and the character is drawn with a new
                    ' cursor one cell to its right.
                    If Not ftecla Then
                        rec.valor = rec.valor & Chr(tecla)
                        Call Escreva_Tela("_", LINHA9, colunainicial + xcolatual, FUNDO_LETRA_DEFINIDO)
                        Call Escreva_Tela(Chr(tecla) & "_", LINHA9, colunainicial + xcolatual, COR_DEFINIDA)
                        xcolatual = xcolatual + 1
                        COLUNATUAL = colunainicial + xcolatual
                    End If
                End If
                ' Backspace example: with rec.valor "AB", colunainicial 5 and xcolatual 2,
                ' COLUNATUAL goes from 7 to 6 and "B_" is painted over in background colour. The
                ' cursor is redrawn at column 6 and rec.valor becomes Left("AB", 1) = "A". At
                ' xcolatual 0 nothing happens.
                If tecla = 8 Then
                    If xcolatual > 0 Then
                        COLUNATUAL = COLUNATUAL - 1
                        xcolatual = xcolatual - 1
                        Call Escreva_Tela(Microsoft.VisualBasic.Right(rec.valor, 1) + "_", LINHA9, COLUNATUAL, FUNDO_LETRA_DEFINIDO)
                        Call Escreva_Tela("_", LINHA9, COLUNATUAL, COR_DEFINIDA)
                        rec.valor = Microsoft.VisualBasic.Left(rec.valor, xcolatual)
                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Arrow keys never reach KeyPress because the form would otherwise use them for focus
    ''' movement. They are caught here and stored in teclaf as their Keys enum values (Up 38, Down
    ''' 40, Left 37, Right 39), and True consumes them. Any other key goes through to the base
    ''' class.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Up Then
            teclaf = Keys.Up
            'Valor ASCII da seta para cima
            Return True
        ElseIf keyData = Keys.Down Then
            teclaf = Keys.Down
            'Valor ASCII da seta para baixo
            Return True
        ElseIf keyData = Keys.Left Then
            teclaf = Keys.Left
            'Valor ASCII da seta para esquerda
            Return True
        ElseIf keyData = Keys.Right Then
            teclaf = Keys.Right
            'Valor ASCII da seta para direita
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Private Sub FrmTela1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Resume Next in the handler below skips any statement that fails and goes on to the next,
        ' so a failure part-way through still leaves the rest of the state set.
        On Error GoTo erro_Load
        ' 999999 is used as a "nothing clicked" position.
        Xclicado = 999999
        Yclicado = 999999
        Corclicada = ""

        pctgrade.Visible = False
        Timer2.Enabled = False
        Timer_Digital.Enabled = False
        Timer_analog.Enabled = False
        ' KeyPreview lets the form's KeyPress see keys before the focused child control does,
        ' which the input echo above depends on.
        Me.KeyPreview = True
        Call ConnectToHID(Me)
        USBConect = 0
        ' The console font is loaded from FONTE_1.ttf beside the executable through a private font
        ' collection. If that file is absent, Courier New is used.
        DirFonte = System.Windows.Forms.Application.StartupPath + "\FONTE_1.ttf"
        pfc = New Drawing.Text.PrivateFontCollection()
        If IO.File.Exists(DirFonte) Then
            pfc.AddFontFile(DirFonte)
            INTERS_Fonte = New FontFamily(pfc.Families.First.Name, pfc)
        Else
            INTERS_Fonte = New FontFamily("Courier New")
        End If

        ' Pixel size of one character cell: 10 wide and 17 high. Escreva_Tela and Fmoldura
        ' multiply cell columns and rows by these.
        espaco_letra = 10
        espaco_linha = 17
        Me.Timer2.Enabled = False
        placa = 0
        Me.Top = (My.Computer.Screen.Bounds.Size.Height - Me.Height) / 2
        Me.Left = (My.Computer.Screen.Bounds.Size.Width - Me.Width) / 2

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

        FrmPlaca.pctreset.Visible = False
        FrmPlaca.lblanalog1.Visible = False
        FrmPlaca.lblanalog2.Visible = False
        FrmPlaca.lblanalog3.Visible = False
        FrmPlaca.lbldig1.Visible = False
        FrmPlaca.lbldig2.Visible = False
        FrmPlaca.lbldig3.Visible = False
        FrmPlaca.lbldig4.Visible = False

        FrmPlaca.Refresh()
        Me.ang1 = 90
        Me.ang2 = 90
        Me.ang3 = 90
        Me.ang4 = 90
        Me.Text = nomearq
        flag_timer = False
        Saida_999 = False
        iniciourotina = False
        Veri = ""
        SaidaComErro = False
        xpasso = False
        yCalc = False
        ASPA = False


        ' The numeric variable tables are cleared over indexes 0 to 60, 61 entries in all.
        For i = 0 To 60
            NOME_NUM(i) = ""
            VALOR_NUM(i) = 0
        Next
        XINDVAR = 0
        XINDARRANJO = 0
        XTIPOVAR = 0
        ARRANJO9 = 0


        pctfim.Visible = False
        flag_timer = False
        ProgressBar1.Visible = False
        iniciourotina = True
        image1.Visible = True
        Label1.Visible = True
        cmdativaconsole.Visible = False
        ' The program text is copied from the editor form's text box into txtaux, which
        ' Separa_Linhas_Concatenadas later rewrites.
        txtaux.Text = FrmINTERS.txtalg.Text

        ' Graph origin is the centre of pctTela, and Xescala units span each half of the width.
        ' Yescala is scaled by the height/width ratio so both axes get the same pixels per unit.
        ' For a 500x300 box, Yescala = 25 * 300 / 500 = 15, and a unit is 250 / 25 = 150 / 15 = 10
        ' pixels either way.
        XYCENTRO = pctTela.Width / 2
        XCENTRO = pctTela.Width / 2
        YCENTRO = pctTela.Height / 2
        XYMAX = pctTela.Width
        XMAX = pctTela.Width
        YMAX = pctTela.Height
        XYescala = 25
        Xescala = 25
        Yescala = Xescala * (YMAX / XMAX)
        tescala = "1"


        FUNDO_DEFINIDO = 15
        FUNDO_LETRA_DEFINIDO = 15
        rec.ativado = False
        RETORNA = False
        rec.valor = ""
        xlinha = 1
        xcoluna = 1
        xcor = QBColor(0)

        executando = False
        pausa = False
        ftecla = False

        flag_timer = False
        tecla = 0
        SaidaComErro = False
        xpasso = True
        YHeight = 12
        YWidth = 12

        TAMANHOLETRA = 12
        TamanhoPonto = 1

        ' The background, text and frame tables hold the same 16 colours in the same order, so one
        ' index from Cores means the same colour in each.
        C_fundo(0) = System.Drawing.Color.Black
        C_fundo(1) = System.Drawing.Color.Blue
        C_fundo(2) = System.Drawing.Color.Green
        C_fundo(3) = System.Drawing.Color.LimeGreen
        C_fundo(4) = System.Drawing.Color.Red
        C_fundo(5) = System.Drawing.Color.Fuchsia
        C_fundo(6) = System.Drawing.Color.Yellow
        C_fundo(7) = System.Drawing.Color.Gainsboro
        C_fundo(8) = System.Drawing.Color.Gray
        C_fundo(9) = System.Drawing.Color.SkyBlue
        C_fundo(10) = System.Drawing.Color.Lime
        C_fundo(11) = System.Drawing.Color.LightSeaGreen
        C_fundo(12) = System.Drawing.Color.Orange
        C_fundo(13) = System.Drawing.Color.Pink
        C_fundo(14) = System.Drawing.Color.Gold
        C_fundo(15) = System.Drawing.Color.White

        C_letra(0) = System.Drawing.Color.Black
        C_letra(1) = System.Drawing.Color.Blue
        C_letra(2) = System.Drawing.Color.Green
        C_letra(3) = System.Drawing.Color.LimeGreen
        C_letra(4) = System.Drawing.Color.Red
        C_letra(5) = System.Drawing.Color.Fuchsia
        C_letra(6) = System.Drawing.Color.Yellow
        C_letra(7) = System.Drawing.Color.Gainsboro
        C_letra(8) = System.Drawing.Color.Gray
        C_letra(9) = System.Drawing.Color.SkyBlue
        C_letra(10) = System.Drawing.Color.Lime
        C_letra(11) = System.Drawing.Color.LightSeaGreen
        C_letra(12) = System.Drawing.Color.Orange
        C_letra(13) = System.Drawing.Color.Pink
        C_letra(14) = System.Drawing.Color.Gold
        C_letra(15) = System.Drawing.Color.White

        C_moldura(0) = System.Drawing.Color.Black
        C_moldura(1) = System.Drawing.Color.Blue
        C_moldura(2) = System.Drawing.Color.Green
        C_moldura(3) = System.Drawing.Color.LimeGreen
        C_moldura(4) = System.Drawing.Color.Red
        C_moldura(5) = System.Drawing.Color.Fuchsia
        C_moldura(6) = System.Drawing.Color.Yellow
        C_moldura(7) = System.Drawing.Color.Gainsboro
        C_moldura(8) = System.Drawing.Color.Gray
        C_moldura(9) = System.Drawing.Color.SkyBlue
        C_moldura(10) = System.Drawing.Color.Lime
        C_moldura(11) = System.Drawing.Color.LightSeaGreen
        C_moldura(12) = System.Drawing.Color.Orange
        C_moldura(13) = System.Drawing.Color.Pink
        C_moldura(14) = System.Drawing.Color.Gold
        C_moldura(15) = System.Drawing.Color.White
        Exit Sub
erro_Load:
        Resume Next
    End Sub
    ''' <summary>
    ''' The source is split into numbered statements before the first executa call. If executa
    ''' returns without leaving a read pending (RETORNA false), the run is finished through SAIDA.
    ''' </summary>
    Private Sub image1_Click(sender As Object, e As EventArgs) Handles image1.Click
        Call Separa_Linhas_Concatenadas()
        executando = False
        iniciourotina = False
        image1.Visible = False
        Label1.Visible = False

        Call executa()
        If Not RETORNA Then
            Call SAIDA()
        End If
        RETORNA = True
    End Sub
    Private Sub MSComm1_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles MSComm1.DataReceived

    End Sub
    ''' <summary>
    ''' Each tick resumes the interpreter while flag_timer is set. Otherwise, once the program has
    ''' started and is neither reading input, paused nor stopped by an error, the tick ends the run
    ''' through SAIDA.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If flag_timer Then
            executando = True
            Call executa()
        Else
            If Not RETORNA And Not pausa And Not image1.Visible And Not SaidaComErro Then
                Call SAIDA()
            End If
        End If

    End Sub

    Private Sub Timer_vapara_Tick(sender As Object, e As EventArgs) Handles Timer_vapara.Tick
        ' The timer is switched off first so that each enabling gives exactly one resume of
        ' executa.
        Timer_vapara.Enabled = False
        Call executa()
    End Sub

    Private Sub cmdativaconsole_Enter(sender As Object, e As EventArgs) Handles cmdativaconsole.Enter
        ' Activating the console clears the clipboard, turns key previewing back on and resumes a
        ' paused program.
        System.Windows.Forms.Clipboard.Clear()
        Me.KeyPreview = True
        pausa = False
        flag_timer = False
        executando = True
        Call executa()
    End Sub
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Byte 1 of the output buffer is set and the buffer is sent to the HID device on every
        ' tick.
        BufferOut(1) = &H19
        hidWriteEx(VendorID, ProductID, BufferOut(0))
    End Sub

    Private Sub cmdativaconsole_Click(sender As Object, e As EventArgs) Handles cmdativaconsole.Click
        Me.Focus()
    End Sub
    ''' <summary>
    ''' Text is placed by character cell. Row 3, column 5 lands at pixel (50, 51) from 5 * 10 and 3
    ''' * 17.
    ''' </summary>
    Private Sub Escreva_Tela(ByVal etext As String, ByVal elinha As Single, ByVal ecoluna As Single, ByVal ecor As Integer)
        If primeiravez Then
            Gbitmap = New Bitmap(pctTela.Width, pctTela.Height, Imaging.PixelFormat.Format32bppRgb)
            GTela = Graphics.FromImage(Gbitmap)
            fundo = C_fundo(FUNDO_DEFINIDO)
            GTela.Clear(fundo)
            GTela.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            GTela.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            GTela.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            primeiravez = False
        Else
        End If
        Dim ax As Single
        Dim ay As Single
        ax = ecoluna * espaco_letra
        ay = elinha * espaco_linha
        letra = C_letra(ecor)
        fundo = C_fundo(FUNDO_LETRA_DEFINIDO)
        Using pincel_fundo As New System.Drawing.SolidBrush(fundo), pincel As New System.Drawing.SolidBrush(letra), fonte As New Font(INTERS_Fonte, 12)
            ' When the text background differs from the screen background, a box Len(etext) * 10 +
            ' 4 pixels wide and 20 high is filled under the text before drawing. When the two
            ' match, writing in the background colour index only fills that box, which is how the
            ' cursor and deleted characters are erased.
            If FUNDO_LETRA_DEFINIDO <> FUNDO_DEFINIDO Then
                GTela.FillRectangle(pincel_fundo, ax + 1, ay, Len(etext) * espaco_letra + 4, 20)
                GTela.DrawString(etext, fonte, pincel, ax, ay)
            Else
                If ecor = FUNDO_LETRA_DEFINIDO Then
                    GTela.FillRectangle(pincel_fundo, ax + 1, ay, Len(etext) * espaco_letra + 4, 20)
                Else
                    GTela.DrawString(etext, fonte, pincel, ax, ay)
                End If
            End If
        End Using
        pctTela.Image = Gbitmap
    End Sub
    Private Sub Graf_Escreva_Tela(ByVal etext As String, ByVal egrafx As Integer, ByVal egrafy As Integer, ByVal ecor As Integer)
        ' On a first draw, this routine clears the bitmap with the text background colour, whereas
        ' the other drawing routines use the screen background.
        If primeiravez Then
            Gbitmap = New Bitmap(pctTela.Width, pctTela.Height, Imaging.PixelFormat.Format32bppRgb)
            GTela = Graphics.FromImage(Gbitmap)

            fundo = C_fundo(FUNDO_LETRA_DEFINIDO)
            GTela.Clear(fundo)
            GTela.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            GTela.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            GTela.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            primeiravez = False
        Else
        End If
        ' Graph units become pixels around the centre, and y grows upward. With a 500x300 box and
        ' scales 25 and 15, point (2, 3) maps to 250 + 2 * 10 = 270 and 150 - 3 * 10 = 120.
        X_aux = XCENTRO + egrafx * ((XMAX - XCENTRO) / Xescala)
        Y_aux = YCENTRO - egrafy * ((YMAX - YCENTRO) / Yescala)

        letra = C_letra(ecor)
        GTela.DrawString(etext, New Font(INTERS_Fonte, 12), New System.Drawing.SolidBrush(letra), X_aux, Y_aux)
        pctTela.Image = Gbitmap
    End Sub
    Private Sub Fmoldura(ByVal mx1 As Integer, ByVal my1 As Integer, ByVal mx2 As Integer, ByVal my2 As Integer, ByVal mcor As Integer)
        If primeiravez Then
            Gbitmap = New Bitmap(pctTela.Width, pctTela.Height, Imaging.PixelFormat.Format32bppRgb)
            GTela = Graphics.FromImage(Gbitmap)
            fundo = C_fundo(FUNDO_DEFINIDO)
            GTela.Clear(fundo)
            GTela.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            GTela.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            GTela.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            primeiravez = False
        End If
        Dim ax1 As Integer
        Dim ax2 As Integer
        Dim ay1 As Integer
        Dim ay2 As Integer

        ' Frame corners are given in character cells. Cells (2, 1) to (10, 5) become pixels (20,
        ' 17) to (100, 85), which gives an 80x68 rectangle.
        ax1 = mx1 * espaco_letra
        ax2 = mx2 * espaco_letra
        ay1 = my1 * espaco_linha
        ay2 = my2 * espaco_linha
        fundo_moldura = C_moldura(mcor)
        letra = C_letra(COR_DEFINIDA)
        ' A MOLDURADUPLA command first draws a second rectangle 4 pixels larger on every side,
        ' filled with the screen background and outlined in the text colour. The inner frame is
        ' then drawn over it.
        If COMANDO9 = "MOLDURADUPLA" Then
            GTela.FillRectangle(New System.Drawing.SolidBrush(C_fundo(FUNDO_DEFINIDO)), ax1 - 4, ay1 - 4, ax2 - ax1 + 8, ay2 - ay1 + 8) 'Preenchimento com preceburado
            GTela.DrawRectangle(New System.Drawing.Pen(letra), ax1 - 4, ay1 - 4, ax2 - ax1 + 8, ay2 - ay1 + 8) 'Traço da borda com a fonte sem o bordado
        End If
        GTela.FillRectangle(New System.Drawing.SolidBrush(fundo_moldura), ax1, ay1, ax2 - ax1, ay2 - ay1) 'Preenchimento com preceburado
        GTela.DrawRectangle(New System.Drawing.Pen(letra), ax1, ay1, ax2 - ax1, ay2 - ay1) 'Traço da borda com a fonte sem o bordado

        pctTela.Image = Gbitmap
    End Sub
    Private Sub Limpa_Tela()
        ' The old screen is released before a new one takes its place.
        If GTela IsNot Nothing Then GTela.Dispose()
        If Gbitmap IsNot Nothing Then Gbitmap.Dispose()
        Gbitmap = New Bitmap(pctTela.Width, pctTela.Height, Imaging.PixelFormat.Format32bppRgb)
        GTela = Graphics.FromImage(Gbitmap)
        fundo = C_fundo(FUNDO_DEFINIDO)
        GTela.Clear(fundo)
        GTela.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        GTela.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        GTela.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        pctTela.Image = Gbitmap
        ' Switching the grid box off and on again raises its CheckedChanged event twice, so its
        ' handlers run again against the fresh bitmap.
        If chkgrade.Checked = True Then
            chkgrade.Checked = False
            chkgrade.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Rewrites txtaux so that each statement sits on its own line, prefixed with the four-digit
    ''' number of its source line. Statements are split at semicolons outside quotes.
    ''' </summary>
    Private Sub Separa_Linhas_Concatenadas()
        Dim Linha
        Dim TEXTOX As String
        Dim txtauxalg As String
        Dim MUDA_ASPA

        ' The trailing line feed makes sure the last source line is flushed by the line-feed
        ' branch below.
        txtaux.Text = txtaux.Text + vbLf
        Linha = 1
        ProgressBar1.Visible = True
        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = Len(txtaux.Text)
        ProgressBar1.Value = 0

        MUDA_ASPA = 0
        TEXTOX = ""

        For i = 1 To Len(txtaux.Text)
            ProgressBar1.Value = i
            txtauxalg = Mid(txtaux.Text, i, 1)
            If txtauxalg = vbLf Then
                Txtconcat.Text = Txtconcat.Text + Microsoft.VisualBasic.Right(Str(Linha + 10000), 4) + TEXTOX + vbLf
                MUDA_ASPA = 0
                TEXTOX = ""
                Linha = Linha + 1
            Else
                ' Double quotes are counted per line, and an even count means the scan is outside
                ' a string literal. A semicolon inside "x;y" is therefore kept as text.
                If txtauxalg = Chr(34) Then
                    MUDA_ASPA = MUDA_ASPA + 1
                End If
                If txtauxalg = ";" And MUDA_ASPA Mod 2 = 0 Then
                    Txtconcat.Text = Txtconcat.Text + Microsoft.VisualBasic.Right(Str(Linha + 10000), 4) + TEXTOX + vbLf
                    TEXTOX = ""
                Else
                    TEXTOX = TEXTOX + txtauxalg
                End If
            End If

        Next i
        txtaux.Text = Txtconcat.Text
        ProgressBar1.Visible = False
    End Sub
    ''' <summary>
    ''' Maps a colour name to an index into the colour tables. Every test is made in turn, and a
    ''' name that is not listed leaves 0, the same index as PRETO.
    ''' </summary>
    Private Function Cores(ByVal EXX As String)
        Dim Numero As Object = 0
        If EXX = "PRETO" Then Numero = 0
        If EXX = "PRETA" Then Numero = 0
        If EXX = "AZUL" Then Numero = 1
        If EXX = "VERDE" Then Numero = 2
        If EXX = "VERDE+" Then Numero = 3
        If EXX = "VERMELHO" Then Numero = 4
        If EXX = "VERMELHA" Then Numero = 4
        If EXX = "VIOLETA" Then Numero = 5
        If EXX = "AMARELO" Then Numero = 6
        If EXX = "AMARELA" Then Numero = 6
        If EXX = "PRATA" Then Numero = 7
        If EXX = "CINZA" Then Numero = 8
        If EXX = "CELESTE" Then Numero = 9
        If EXX = "LIMA" Then Numero = 10
        If EXX = "CIANO" Then Numero = 11
        If EXX = "LARANJA" Then Numero = 12
        If EXX = "ROSA" Then Numero = 13
        If EXX = "OURO" Then Numero = 14
        If EXX = "BRANCO" Then Numero = 15
        If EXX = "BRANCA" Then Numero = 15
        Return (Numero)
    End Function
End Class
