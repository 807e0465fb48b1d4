' Handles clicks on the drawing box and its grid overlay, and drives a USB HID device from timers
' and the OK button. A left click turns the pixel position into scaled coordinates centred on
' XCENTRO/YCENTRO and looks up the pixel's colour in the shared bitmap Gbitmap. Both results go
' into modTela and last until the mouse button is released. A right click instead flips chkgrade,
' whose change handler shows or hides the grid image. The two mouse-down handlers and the grid
' handler each create Gbitmap and GTela on first use, while primeiravez is still True.
Imports System.IO.Ports
Imports System.Threading

Imports System.Drawing
Imports System.Drawing.Image
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Partial Public Class FrmTela1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Vendor and product identifiers passed to every hidWriteEx call in this class to address the
    ''' device.
    ''' </summary>
    Private Const VendorID As Integer = &H4D8
    Private Const ProductID As Integer = &HEF21

    ''' <summary>
    ''' Resets the click state that MouseDown sets: an empty colour and 999999 in both coordinates,
    ''' so the modTela values hold a real click only while the button is down.
    ''' </summary>
    Private Sub pctgrade_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctgrade.MouseUp
        modTela.Corclicada = ""
        modTela.Xclicado = 999999
        modTela.Yclicado = 999999
    End Sub
    ''' <summary>
    ''' Same reset as for the grid, for clicks released on the drawing box itself.
    ''' </summary>
    Private Sub pctTela_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctTela.MouseUp
        modTela.Corclicada = ""
        modTela.Xclicado = 999999
        modTela.Yclicado = 999999
    End Sub

    Private Sub pctgrade_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctgrade.MouseDown
        ' Builds the backing bitmap at pctTela's size, even for a click on the grid, because
        ' GetPixel below reads Gbitmap. The bitmap is cleared to the colour C_fundo gives for
        ' FUNDO_DEFINIDO.
        If primeiravez = True Then
            Gbitmap = New Bitmap(pctTela.Width, pctTela.Height, Imaging.PixelFormat.Format32bppRgb)
            GTela = Graphics.FromImage(Gbitmap)
            fundo = C_fundo(FUNDO_DEFINIDO)
            GTela.Clear(fundo)

            GTela.SmoothingMode = SmoothingMode.HighQuality
            GTela.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            GTela.InterpolationMode = InterpolationMode.HighQualityBicubic
            primeiravez = False
        End If




        ' Only a real change of Checked raises CheckedChanged, so the net effect is one flip of
        ' the grid checkbox. Exit Sub leaves the click state and label untouched.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If chkgrade.Checked = True Then
                chkgrade.Checked = True
                chkgrade.Checked = False
            Else
                chkgrade.Checked = False
                chkgrade.Checked = True
            End If
            Exit Sub
        Else

        End If


        ' Scales pixels by Xescala per half of XMAX, then subtracts the scaled centre. Example:
        ' Xescala 100, XMAX 400, XCENTRO 200, e.X 300 gives X_aux 150, Zero_aux 100, so X is 50.
        X_aux = (Xescala * e.X) / (XMAX / 2)
        Y_aux = (Yescala * e.Y) / (YMAX / 2)
        Zero_aux = (Xescala * XCENTRO) / (XMAX / 2)
        ' xx and yy are whole-number text for the label only; Xclicado and Yclicado get the
        ' unformatted differences.
        xx = Format(X_aux - Zero_aux, "##0")
        modTela.Xclicado = X_aux - Zero_aux
        ' Y is subtracted the other way round, so points above the centre are positive. Example:
        ' Yescala 100, YMAX 400, YCENTRO 200, e.Y 100 gives 100 - 50 = 50.
        Zero_aux = (Yescala * YCENTRO) / (YMAX / 2)
        yy = Format(Zero_aux - Y_aux, "##0")
        modTela.Yclicado = Zero_aux - Y_aux
        ' The colour is read from Gbitmap, not from the screen, and must match a named colour's
        ' ARGB exactly. Any other colour leaves Corclicada as it was, which after a MouseUp is the
        ' empty string.
        Select Case Gbitmap.GetPixel(e.X, e.Y).ToArgb()

            Case System.Drawing.Color.Black.ToArgb   'preto
                modTela.Corclicada = "preto"
            Case System.Drawing.Color.Blue.ToArgb   'azul
                modTela.Corclicada = "azul"
            Case System.Drawing.Color.Green.ToArgb   'verde
                modTela.Corclicada = "verde"
            Case System.Drawing.Color.LimeGreen.ToArgb   'verde+
                modTela.Corclicada = "verde+"
            Case System.Drawing.Color.Red.ToArgb  'vermelho
                modTela.Corclicada = "vermelho"
            Case System.Drawing.Color.Fuchsia.ToArgb   'violeta
                modTela.Corclicada = "violeta"
            Case System.Drawing.Color.Yellow.ToArgb   'amarelo
                modTela.Corclicada = "amarelo"
            Case System.Drawing.Color.Gainsboro.ToArgb   'prata
                modTela.Corclicada = "prata"
            Case System.Drawing.Color.Gray.ToArgb   'cinza
                modTela.Corclicada = "cinza"
            Case System.Drawing.Color.SkyBlue.ToArgb   'Celeste
                modTela.Corclicada = "celeste"
            Case System.Drawing.Color.Lime.ToArgb   'lima
                modTela.Corclicada = "lima"
            Case System.Drawing.Color.LightSeaGreen.ToArgb   'ciano
                modTela.Corclicada = "ciano"
            Case System.Drawing.Color.Orange.ToArgb   'laranja
                modTela.Corclicada = "laranja"
            Case System.Drawing.Color.Pink.ToArgb   'rosa
                modTela.Corclicada = "rosa"
            Case System.Drawing.Color.Gold.ToArgb   'ouro
                modTela.Corclicada = "ouro"
            Case System.Drawing.Color.White.ToArgb     'branco
                modTela.Corclicada = "branco"
        End Select
        ' Shows the rounded coordinates and colour name of the last click.
        lblclicado.Text = "Ponto clicado: " & xx & " , " & yy & "  | Cor: " & modTela.Corclicada

    End Sub

    ''' <summary>
    ''' Same steps as the grid handler, for clicks where the grid is hidden or not over the point.
    ''' The mouse position is measured against pctTela itself.
    ''' </summary>
    Private Sub pctTela_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctTela.MouseDown
        If primeiravez = True Then
            Gbitmap = New Bitmap(pctTela.Width, pctTela.Height, Imaging.PixelFormat.Format32bppRgb)
            GTela = Graphics.FromImage(Gbitmap)
            fundo = C_fundo(FUNDO_DEFINIDO)
            GTela.Clear(fundo)

            GTela.SmoothingMode = SmoothingMode.HighQuality
            GTela.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            GTela.InterpolationMode = InterpolationMode.HighQualityBicubic
            primeiravez = False
        End If




        If e.Button = Windows.Forms.MouseButtons.Right Then
            If chkgrade.Checked = True Then
                chkgrade.Checked = True
                chkgrade.Checked = False
            Else
                chkgrade.Checked = False
                chkgrade.Checked = True
            End If
            Exit Sub
        Else

        End If


        X_aux = (Xescala * e.X) / (XMAX / 2)
        Y_aux = (Yescala * e.Y) / (YMAX / 2)
        Zero_aux = (Xescala * XCENTRO) / (XMAX / 2)
        xx = Format(X_aux - Zero_aux, "##0")
        modTela.Xclicado = X_aux - Zero_aux
        Zero_aux = (Yescala * YCENTRO) / (YMAX / 2)
        yy = Format(Zero_aux - Y_aux, "##0")
        modTela.Yclicado = Zero_aux - Y_aux
        ' The colour table must stay the same as in pctgrade_MouseDown so both surfaces report the
        ' same names.
        Select Case Gbitmap.GetPixel(e.X, e.Y).ToArgb()

            Case System.Drawing.Color.Black.ToArgb   'preto
                modTela.Corclicada = "preto"
            Case System.Drawing.Color.Blue.ToArgb   'azul
                modTela.Corclicada = "azul"
            Case System.Drawing.Color.Green.ToArgb   'verde
                modTela.Corclicada = "verde"
            Case System.Drawing.Color.LimeGreen.ToArgb   'verde+
                modTela.Corclicada = "verde+"
            Case System.Drawing.Color.Red.ToArgb  'vermelho
                modTela.Corclicada = "vermelho"
            Case System.Drawing.Color.Fuchsia.ToArgb   'violeta
                modTela.Corclicada = "violeta"
            Case System.Drawing.Color.Yellow.ToArgb   'amarelo
                modTela.Corclicada = "amarelo"
            Case System.Drawing.Color.Gainsboro.ToArgb   'prata
                modTela.Corclicada = "prata"
            Case System.Drawing.Color.Gray.ToArgb   'cinza
                modTela.Corclicada = "cinza"
            Case System.Drawing.Color.SkyBlue.ToArgb   'Celeste
                modTela.Corclicada = "celeste"
            Case System.Drawing.Color.Lime.ToArgb   'lima
                modTela.Corclicada = "lima"
            Case System.Drawing.Color.LightSeaGreen.ToArgb   'ciano
                modTela.Corclicada = "ciano"
            Case System.Drawing.Color.Orange.ToArgb   'laranja
                modTela.Corclicada = "laranja"
            Case System.Drawing.Color.Pink.ToArgb   'rosa
                modTela.Corclicada = "rosa"
            Case System.Drawing.Color.Gold.ToArgb   'ouro
                modTela.Corclicada = "ouro"
            Case System.Drawing.Color.White.ToArgb     'branco
                modTela.Corclicada = "branco"
        End Select
        lblclicado.Text = "Ponto clicado: " & xx & " , " & yy & "  | Cor: " & modTela.Corclicada

    End Sub

    ''' <summary>
    ''' Sends command 17 in byte 1 of BufferOut on each tick. Other bytes keep whatever earlier code
    ''' left in them.
    ''' </summary>
    Private Sub Timer_analog_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_analog.Tick
        BufferOut(1) = 17
        HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))

    End Sub


    ''' <summary>
    ''' Same as the analog timer but with command 18.
    ''' </summary>
    Private Sub Timer_Digital_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Digital.Tick
        BufferOut(1) = 18
        HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))

    End Sub

    ''' <summary>
    ''' Runs both when the user clicks the checkbox and when a right click flips it in code. It also
    ''' creates the bitmap if no click has done so yet.
    ''' </summary>
    Private Sub chkgrade_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkgrade.CheckedChanged

        If primeiravez = True Then
            Gbitmap = New Bitmap(pctTela.Width, pctTela.Height, Imaging.PixelFormat.Format32bppRgb)
            GTela = Graphics.FromImage(Gbitmap)
            fundo = C_fundo(FUNDO_DEFINIDO)
            GTela.Clear(fundo)

            GTela.SmoothingMode = SmoothingMode.HighQuality
            GTela.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            GTela.InterpolationMode = InterpolationMode.HighQualityBicubic
            primeiravez = False
        End If
        ' Os desenhos de fundo sao guardados duas imagens com azul e outra preta
        '*** Seta os fundos da tela
        If chkgrade.Checked = True Then
            ' Backgrounds 6, 7, 10 and anything above 12 get the light grid image, and the rest
            ' get the dark one. For example, 7 selects pctclaro and 5 selects pctescuro.
            If FUNDO_DEFINIDO > 12 Or FUNDO_DEFINIDO = 6 Or FUNDO_DEFINIDO = 7 Or FUNDO_DEFINIDO = 10 Then
                pctgrade.Image = pctclaro.Image
            Else
                pctgrade.Image = pctescuro.Image
            End If
            pctgrade.Visible = True
            ' Making pctTela the parent draws the grid over the drawing box, in pctTela's
            ' coordinates.
            pctgrade.Parent = pctTela
        Else
            pctgrade.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Sets ftecla and flag_timer together.
    ''' </summary>
    Private Sub chkftecla_Click() Handles chkftecla.Click
        modTela.ftecla = True
        flag_timer = True
    End Sub


    ''' <summary>
    ''' Only raises flag_vapara.
    ''' </summary>
    Private Sub Chkvapara_Click() Handles Chkvapara.Click
        flag_vapara = True
    End Sub

    ''' <summary>
    ''' When USBConect is 1, sends command 24 and then disconnects. The write must come before
    ''' DisconnectFromHID.
    ''' </summary>
    Private Sub cmdok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdok.Click

        If USBConect = 1 Then
            BufferOut(1) = 24
            HIDDLLInterface.hidWriteEx(VendorID, ProductID, BufferOut(0))
            HIDDLLInterface.DisconnectFromHID()
        End If
        modTela.executou = True 'Sinaliza que o usuário clicou para executar o texto

        ' Closes FrmPlaca only when placa is 1, then closes this form after executou has been set.
        If placa = 1 Then FrmPlaca.Close()

        Me.Close()

    End Sub


End Class
