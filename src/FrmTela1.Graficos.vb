' Runs the drawing commands of a small interpreted language, choosing the branch by the command
' name in COMANDO9 and reading its comma-separated arguments from the text in EXPR9. ESCALA,
' TAMANHOPONTO and the two grid commands only change shared settings, which affect later shapes.
' PONTO, CIRCULO, LINHA, ELIPSE and RETANGULO create an off-screen bitmap on the first draw. They
' map user coordinates to pixels around XCENTRO and YCENTRO, draw onto that bitmap and hand it
' back to pctTela, so shapes pile up from one call to the next. Each argument is a numeric
' expression read by Xdec or, when its first character code is above 64, a variable found by
' localiza_variavel.
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Math


Partial Public Class FrmTela1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns a Boolean boxed in an Object: True once a command has been applied, False otherwise.
    ''' Each branch returns when it finishes, so at most one command runs per call. Besides COMANDO9
    ''' and EXPR9 it reads i, which is only passed on to errado when reporting an error, and it
    ''' leaves its parsed values in form-level fields such as pontox9 and EXPR99.
    ''' </summary>
    Public Function comandos_graficos()

        ' Every early Return below happens before this is set to True, so a parse or lookup
        ' failure always reports False.
        Dim resp As Object = False

        ' Sets the factor that divides the half-width and half-height of the screen into user
        ' units. Example: "ESCALA 2" with XMAX 800 and YMAX 600 gives Xescala 20 and Yescala 15.
        If COMANDO9 = "ESCALA" Then
            ' Fator de Escala
            EXPR99 = Trim(EXPR9)
            ' An empty argument sets all three factors to 1 and returns at once, without the
            ' multiplication by ten used for a typed value.
            If EXPR99 = "" Then
                XYescala = 1
                Xescala = 1
                Yescala = 1
                tescala = "1"
                resp = True
                Return resp
            Else
                XYescala = Xdec(EXPR99)
                ' XYescala already holds what Xdec returned, but Xescala, Yescala and tescala keep
                ' their previous values when the expression fails.
                If yCalc = False Then Return resp
            End If
            ' Zero, negatives and fractions below 1 are all raised to 1, and the stored text is
            ' changed to match, so tescala never shows a value that was not applied.
            If XYescala < 1 Then
                XYescala = 1
                EXPR99 = "1"
            End If
            Xescala = XYescala * 10
            ' The Y factor follows the screen's aspect ratio. When the centre is at the middle of
            ' the screen, one unit then spans the same number of pixels on both axes: with XCENTRO
            ' 400 and YCENTRO 300, 400/20 and 300/15 are both 20 pixels per unit.
            Yescala = Xescala * (YMAX / XMAX)
            tescala = EXPR99
            resp = True
            Return resp
        End If
        '---------------------------------------------------------------------------------- HAbilita Grade

        If COMANDO9 = "HABILITAGRADE" Then
            ' Unchecking first makes sure Checked really changes. A CheckedChanged handler
            ' therefore runs even when the box was already checked, and the grid is redrawn on
            ' every call.
            chkgrade.Checked = False
            chkgrade.Checked = True
            resp = True
            Return resp
        End If
        '---------------------------------------------------------------------------------- Desabilita Grade

        If COMANDO9 = "DESABILITAGRADE" Then
            ' The same toggle as above in reverse, so turning the grid off always raises
            ' CheckedChanged.
            chkgrade.Checked = True
            chkgrade.Checked = False
            resp = True
            Return resp
        End If
        '---------------------------------------------------------------------------------- Tamanho do Ponto

        If COMANDO9 = "TAMANHOPONTO" Then
            EXPR9 = Trim(EXPR9)
            ' Val reads only a leading number, so text such as "abc" gives 0, which the next line
            ' raises to 1; "45" becomes 30. This command always returns True.
            TamanhoPonto = Val(EXPR9)
            If TamanhoPonto < 1 Then TamanhoPonto = 1
            If TamanhoPonto > 30 Then TamanhoPonto = 30
            resp = True
            Return resp
        End If
        '---------------------------------------------------------------------------------- PONTO

        If COMANDO9 = "PONTO" Then
            ' The drawing surface is created lazily by whichever shape command runs first, which
            ' is why each drawing branch repeats this block. The bitmap takes the picture box's
            ' size at that moment.
            If primeiravez Then
                Gbitmap = New Bitmap(pctTela.Width, pctTela.Height, Imaging.PixelFormat.Format32bppRgb)
                GTela = Graphics.FromImage(Gbitmap)
                ' The background colour comes from the FUNDO_DEFINIDO setting through C_fundo; the
                ' bitmap is painted with it once, before any shape.
                fundo = C_fundo(FUNDO_DEFINIDO)
                GTela.Clear(fundo)
                GTela.SmoothingMode = SmoothingMode.HighQuality
                GTela.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
                GTela.InterpolationMode = InterpolationMode.HighQualityBicubic
                ' From here on, every shape command draws onto this same bitmap, so earlier shapes
                ' stay visible under later ones.
                primeiravez = False
            End If

            ' PONTO expects "x,y"; with no comma at all, error 23 is reported and nothing is
            ' drawn.
            P9 = InStr(1, EXPR9, ",")
            If P9 = 0 Then
                A = errado(23, "", i)
                Return resp
            End If
            ' pontox9
            EXPR99 = Trim(Strings.Left(EXPR9, P9 - 1))
            ' An empty field skips the assignment, so pontox9 keeps whatever the previous command
            ' left in it rather than becoming zero.
            If EXPR99 <> "" Then
                ' A first character with a code above 64 (capital and small letters among them)
                ' marks a variable name. Digits, a minus sign, a point and an opening parenthesis
                ' all fall below 65 and go to Xdec as an expression.
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    ' Unlike the other commands, PONTO takes the variable's value straight from
                    ' yVal and does not check the variable's type or whether it is an array.
                    pontox9 = yVal
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If
            ' pontoy9 
            EXPR99 = Trim(Mid(EXPR9, P9 + 1, Len(EXPR9) - P9))
            ' The y field is everything after the first comma, so "3, 4" gives " 4", which is
            ' trimmed to "4".
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    pontoy9 = yVal
                Else
                    pontoy9 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If

            ' User x is scaled by pixels per unit and offset from the centre. Example: XCENTRO
            ' 400, XMAX 800 and Xescala 20 give 20 pixels per unit, so x = 2 lands at pixel 440.
            X_aux = XCENTRO + (pontox9 * ((XMAX - XCENTRO) / Xescala))
            ' Y is subtracted because screen rows grow downward. With YCENTRO 300, YMAX 600 and
            ' Yescala 15, y = 1 lands at row 280, above the centre.
            Y_aux = YCENTRO - (pontoy9 * ((YMAX - YCENTRO) / Yescala))

            graf_cor = C_moldura(corgraf)
            Using caneta As New Pen(graf_cor, TamanhoPonto)
                ' The mapped point is the top-left corner of a square whose side equals
                ' TamanhoPonto, drawn with a pen of that width, so a larger point size grows right
                ' and down from the point.
                GTela.DrawRectangle(caneta, X_aux, Y_aux, TamanhoPonto, TamanhoPonto)
            End Using
            ' Assigning the bitmap again makes the picture box show what was just drawn.
            pctTela.Image = Gbitmap
            resp = True
            Return resp
        End If
        '---------------------------------------------------------------------------------- CIRCULO

        If COMANDO9 = "CIRCULO" Or COMANDO9 = "CÍRCULO" Then
            ' Same one-time creation of the shared bitmap as in PONTO.
            If primeiravez Then
                Gbitmap = New Bitmap(pctTela.Width, pctTela.Height, Imaging.PixelFormat.Format32bppRgb)
                GTela = Graphics.FromImage(Gbitmap)
                fundo = C_fundo(FUNDO_DEFINIDO)
                GTela.Clear(fundo)
                GTela.SmoothingMode = SmoothingMode.HighQuality
                GTela.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
                GTela.InterpolationMode = InterpolationMode.HighQualityBicubic
                primeiravez = False
            End If

            ' CIRCULO reads "x,y,radius" with an optional fourth field, a colour name. Each search
            ' starts after the previous comma, so a missing comma yields 0 for it and for the
            ' searches that follow.
            Virg1 = InStr(1, EXPR9, ",")
            Virg2 = InStr(Virg1 + 1, EXPR9, ",")
            Virg3 = InStr(Virg2 + 1, EXPR9, ",")
            ' Only the first two commas are required; without a third, the radius runs to the end
            ' of the text and the circle is drawn as an outline.
            If Virg1 = 0 Or Virg2 = 0 Then
                A = errado(23, "", i)
                Return resp
            End If
            ' pontox9
            EXPR99 = Trim(Mid(EXPR9, 1, Virg1 - 1))
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    TIPO9 = XTIPOVAR
                    ARRANJO9 = XINDARRANJO
                    IND9 = XINDVAR
                    ' A variable is accepted only when it was found (nonzero index) and its type
                    ' code is 1; any other variable raises error 32 with its name and stops the
                    ' command.
                    If IND9 = 0 Or TIPO9 <> 1 Then
                        A = errado(32, VARIA9, i)
                        Return resp
                    End If
                    ' A nonzero array index means the name referred to an array element, read
                    ' through VALOR_ARRANJO_NUM instead of VALOR_NUM.
                    If ARRANJO9 > 0 Then
                        pontox9 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                    Else
                        pontox9 = VALOR_NUM(IND9)
                    End If
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If
            ' pontoy9 
            EXPR99 = Trim(Mid(EXPR9, Virg1 + 1, Virg2 - (Virg1 + 1)))
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    TIPO9 = XTIPOVAR
                    ARRANJO9 = XINDARRANJO
                    IND9 = XINDVAR
                    If IND9 = 0 Or TIPO9 <> 1 Then
                        A = errado(32, VARIA9, i)
                        Return resp
                    End If
                    If ARRANJO9 > 0 Then
                        pontoy9 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                    Else
                        pontoy9 = VALOR_NUM(IND9)
                    End If
                Else
                    pontoy9 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If

            ' With a colour field present, the radius stops at the third comma; otherwise it takes
            ' the rest of the text.
            If Virg3 > 0 Then
                EXPR99 = Trim(Mid(EXPR9, Virg2 + 1, Virg3 - (Virg2 + 1)))
            Else
                EXPR99 = Trim(Mid(EXPR9, Virg2 + 1, Len(EXPR9) - Virg2))
            End If
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    TIPO9 = XTIPOVAR
                    ARRANJO9 = XINDARRANJO
                    IND9 = XINDVAR
                    If IND9 = 0 Or TIPO9 <> 1 Then
                        A = errado(32, VARIA9, i)
                        Return resp
                    End If
                    If ARRANJO9 > 0 Then
                        raio9 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                    Else
                        raio9 = VALOR_NUM(IND9)
                    End If
                Else
                    raio9 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If
            X_aux = XCENTRO + (pontox9 * ((XMAX - XCENTRO) / Xescala))
            Y_aux = YCENTRO - (pontoy9 * ((YMAX - YCENTRO) / Yescala))
            ' The radius is scaled separately on each axis, so the shape is a true circle only
            ' when both axes have the same pixels per unit. Example: 20 pixels per unit and radius
            ' 3 give 60 pixels each way.
            Xraio9 = raio9 * ((XMAX - XCENTRO) / Xescala)
            Yraio9 = raio9 * ((YMAX - YCENTRO) / Yescala)
            If Virg3 > 0 Then
                EXPR99 = Trim(Mid(EXPR9, Virg3 + 1, Len(EXPR9) - Virg3))
                ' A colour field that is present but blank draws nothing and leaves the result
                ' False.
                If EXPR99 <> "" Then
                    ' The colour name is turned into a colour by Cores and then by C_moldura. The
                    ' brush is released right after filling.
                    cor_preenchimento = Cores(EXPR99)
                    graf_preenchimento = New SolidBrush(C_moldura(cor_preenchimento))
                    ' The ellipse's box is placed so that its centre falls on the mapped point:
                    ' its corner is one radius up and left, and its size is two radii each way.
                    GTela.FillEllipse(graf_preenchimento, X_aux - Xraio9, Y_aux - Yraio9, Xraio9 * 2, Yraio9 * 2)
                    graf_preenchimento.Dispose()
                    pctTela.Image = Gbitmap
                    resp = True
                End If
            Else
                ' Without a colour field, only the outline is drawn, in the current drawing colour
                ' corgraf with a pen as wide as the point size.
                graf_cor = C_moldura(corgraf)
                Using caneta As New Pen(graf_cor, TamanhoPonto)
                    GTela.DrawEllipse(caneta, X_aux - Xraio9, Y_aux - Yraio9, Xraio9 * 2, Yraio9 * 2)
                End Using
                pctTela.Image = Gbitmap
                resp = True
            End If
            Return resp
        End If
        '---------------------------------------------------------------------------------- LINHA

        If COMANDO9 = "LINHA" Then

            If primeiravez Then
                Gbitmap = New Bitmap(pctTela.Width, pctTela.Height, Imaging.PixelFormat.Format32bppRgb)
                GTela = Graphics.FromImage(Gbitmap)
                fundo = C_fundo(FUNDO_DEFINIDO)
                GTela.Clear(fundo)
                GTela.SmoothingMode = SmoothingMode.HighQuality
                GTela.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
                GTela.InterpolationMode = InterpolationMode.HighQualityBicubic
                primeiravez = False
            End If

            ' LINHA expects "x1,y1/x2,y2". Each separator is looked for only after the previous
            ' one, and any that is missing raises error 23 before the line is drawn.
            P9 = InStr(1, EXPR9, ",")
            If P9 = 0 Then
                A = errado(23, "", i)
                Return resp
            End If

            EXPR99 = Trim(Strings.Left(EXPR9, P9 - 1))
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    TIPO9 = XTIPOVAR
                    ARRANJO9 = XINDARRANJO
                    IND9 = XINDVAR
                    If IND9 = 0 Or TIPO9 <> 1 Then
                        A = errado(32, VARIA9, i)
                        Return resp
                    End If
                    If ARRANJO9 > 0 Then
                        pontox8 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                    Else
                        pontox8 = VALOR_NUM(IND9)
                    End If
                Else
                    pontox8 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If
            ' The slash ends the first point's y field and starts the second point, so "0,0/3,4"
            ' splits into 0, 0, 3 and 4.
            P99 = InStr(P9 + 1, EXPR9, "/")
            If P99 = 0 Then
                A = errado(23, "", i)
                Return resp
            End If

            EXPR99 = Trim(Mid(EXPR9, P9 + 1, (P99 - P9) - 1))
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    TIPO9 = XTIPOVAR
                    ARRANJO9 = XINDARRANJO
                    IND9 = XINDVAR
                    If IND9 = 0 Or TIPO9 <> 1 Then
                        A = errado(32, VARIA9, i)
                        Return resp
                    End If
                    If ARRANJO9 > 0 Then
                        pontoy8 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                    Else
                        pontoy8 = VALOR_NUM(IND9)
                    End If
                Else
                    pontoy8 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If

            ' The comma for the second point is searched for only after the slash, so the comma in
            ' the first point cannot be found again.
            P9 = InStr(P99 + 1, EXPR9, ",")
            If P9 = 0 Then
                A = errado(23, "", i)
                Return resp
            End If

            EXPR99 = Trim(Mid(EXPR9, P99 + 1, (P9 - P99) - 1))
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    TIPO9 = XTIPOVAR
                    ARRANJO9 = XINDARRANJO
                    IND9 = XINDVAR
                    If IND9 = 0 Or TIPO9 <> 1 Then
                        A = errado(32, VARIA9, i)
                        Return resp
                    End If
                    If ARRANJO9 > 0 Then
                        pontox9 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                    Else
                        pontox9 = VALOR_NUM(IND9)
                    End If
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If
            EXPR99 = Trim(Mid(EXPR9, P9 + 1, Len(EXPR9) - P9))
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    TIPO9 = XTIPOVAR
                    ARRANJO9 = XINDARRANJO
                    IND9 = XINDVAR
                    If IND9 = 0 Or TIPO9 <> 1 Then
                        A = errado(32, VARIA9, i)
                        Return resp
                    End If
                    If ARRANJO9 > 0 Then
                        pontoy9 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                    Else
                        pontoy9 = VALOR_NUM(IND9)
                    End If
                Else
                    pontoy9 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If

            ' Both endpoints go through the same centre-and-scale mapping as PONTO, with y
            ' inverted, before the segment is drawn with the current colour and point size.
            X_aux = XCENTRO + (pontox8 * ((XMAX - XCENTRO) / Xescala))
            Y_aux = YCENTRO - (pontoy8 * ((YMAX - YCENTRO) / Yescala))
            X_aux1 = XCENTRO + (pontox9 * ((XMAX - XCENTRO) / Xescala))
            Y_aux1 = YCENTRO - (pontoy9 * ((YMAX - YCENTRO) / Yescala))

            graf_cor = C_moldura(corgraf)
            Using caneta As New Pen(graf_cor, TamanhoPonto)
                GTela.DrawLine(caneta, X_aux, Y_aux, X_aux1, Y_aux1)
            End Using
            pctTela.Image = Gbitmap
            resp = True
            Return resp
        End If
        '---------------------------------------------------------------------------------- ELIPSE

        If COMANDO9 = "ELIPSE" Then
            If primeiravez Then
                Gbitmap = New Bitmap(pctTela.Width, pctTela.Height, Imaging.PixelFormat.Format32bppRgb)
                GTela = Graphics.FromImage(Gbitmap)
                fundo = C_fundo(FUNDO_DEFINIDO)
                GTela.Clear(fundo)
                GTela.SmoothingMode = SmoothingMode.HighQuality
                GTela.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
                GTela.InterpolationMode = InterpolationMode.HighQualityBicubic
                primeiravez = False
            End If

            ' ELIPSE reads "x,y,rx,ry" with an optional fifth field, a colour name; fewer than
            ' three commas raises error 25.
            Virg1 = InStr(1, EXPR9, ",")
            Virg2 = InStr(Virg1 + 1, EXPR9, ",")
            Virg3 = InStr(Virg2 + 1, EXPR9, ",")
            Virg4 = InStr(Virg3 + 1, EXPR9, ",")
            If Virg1 = 0 Or Virg2 = 0 Or Virg3 = 0 Then
                A = errado(25, "", i)
                Return resp
            End If
            ' With no fourth comma, a second word in the last field is read as a colour name whose
            ' separating comma is missing, and error 52 is raised. A variable name is one word.
            If Virg4 = 0 And InStr(1, Trim(Mid(EXPR9, Virg3 + 1)), " ") <> 0 Then
                A = errado(52, "", i)
                Return resp
            End If

            ' pontox8 (meio da elipse)
            EXPR99 = Trim(Mid(EXPR9, 1, Virg1 - 1))
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    TIPO9 = XTIPOVAR
                    ARRANJO9 = XINDARRANJO
                    IND9 = XINDVAR
                    If IND9 = 0 Or TIPO9 <> 1 Then
                        A = errado(32, VARIA9, i)
                        Return resp
                    End If
                    If ARRANJO9 > 0 Then
                        pontox8 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                    Else
                        pontox8 = VALOR_NUM(IND9)
                    End If
                Else
                    pontox8 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If
            ' pontoy8 (meio da elipse)
            EXPR99 = Trim(Mid(EXPR9, Virg1 + 1, Virg2 - (Virg1 + 1)))
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    TIPO9 = XTIPOVAR
                    ARRANJO9 = XINDARRANJO
                    IND9 = XINDVAR
                    If IND9 = 0 Or TIPO9 <> 1 Then
                        A = errado(32, VARIA9, i)
                        Return resp
                    End If
                    If ARRANJO9 > 0 Then
                        pontoy8 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                    Else
                        pontoy8 = VALOR_NUM(IND9)
                    End If
                Else
                    pontoy8 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If
            ' X do Raio da Elipse
            EXPR99 = Trim(Mid(EXPR9, Virg2 + 1, Virg3 - (Virg2 + 1)))
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    TIPO9 = XTIPOVAR
                    ARRANJO9 = XINDARRANJO
                    IND9 = XINDVAR
                    If IND9 = 0 Or TIPO9 <> 1 Then
                        A = errado(32, VARIA9, i)
                        Return resp
                    End If
                    If ARRANJO9 > 0 Then
                        pontox9 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                    Else
                        pontox9 = VALOR_NUM(IND9)
                    End If
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If
            ' Y do raio da Elipse
            If Virg4 > 0 Then
                EXPR99 = Trim(Mid(EXPR9, Virg3 + 1, Virg4 - (Virg3 + 1)))
            Else
                EXPR99 = Trim(Mid(EXPR9, Virg3 + 1, Len(EXPR9) - Virg3))
            End If
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    TIPO9 = XTIPOVAR
                    ARRANJO9 = XINDARRANJO
                    IND9 = XINDVAR
                    If IND9 = 0 Or TIPO9 <> 1 Then
                        A = errado(32, VARIA9, i)
                        Return resp
                    End If
                    If ARRANJO9 > 0 Then
                        pontoy9 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                    Else
                        pontoy9 = VALOR_NUM(IND9)
                    End If
                Else
                    pontoy9 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If
            X_aux = XCENTRO + (pontox8 * ((XMAX - XCENTRO) / Xescala))
            Y_aux = YCENTRO - (pontoy8 * ((YMAX - YCENTRO) / Yescala))
            ' Each radius is a fraction of the full screen size. Example: XMAX 800 and Xescala 20
            ' give rx = 2 as 2/40*800 = 40 pixels. This equals CIRCULO's scaling only when XCENTRO
            ' is half of XMAX, and likewise for Y.
            Xraio9 = (pontox9 / (Xescala * 2)) * XMAX
            Yraio9 = (pontoy9 / (Yescala * 2)) * YMAX

            ' As in CIRCULO, a colour field fills the ellipse, a blank one after the comma draws
            ' nothing, and no fifth field draws an outline.
            If Virg4 > 0 Then
                EXPR99 = Trim(Mid(EXPR9, Virg4 + 1, Len(EXPR9) - Virg4))
                If EXPR99 <> "" Then
                    cor_preenchimento = Cores(EXPR99)
                    graf_preenchimento = New SolidBrush(C_moldura(cor_preenchimento))
                    GTela.FillEllipse(graf_preenchimento, X_aux - Xraio9, Y_aux - Yraio9, Xraio9 * 2, Yraio9 * 2)
                    graf_preenchimento.Dispose()
                    pctTela.Image = Gbitmap
                    resp = True
                End If
            Else
                graf_cor = C_moldura(corgraf)
                Using caneta As New Pen(graf_cor, TamanhoPonto)
                    GTela.DrawEllipse(caneta, X_aux - Xraio9, Y_aux - Yraio9, Xraio9 * 2, Yraio9 * 2)
                End Using
                pctTela.Image = Gbitmap
                resp = True
            End If
            Return resp
        End If
        '---------------------------------------------------------------------------------- RECTANGULO

        If COMANDO9 = "RETANGULO" Or COMANDO9 = "RETÂNGULO" Then
            If primeiravez Then
                Gbitmap = New Bitmap(pctTela.Width, pctTela.Height, Imaging.PixelFormat.Format32bppRgb)
                GTela = Graphics.FromImage(Gbitmap)
                fundo = C_fundo(FUNDO_DEFINIDO)
                GTela.Clear(fundo)
                GTela.SmoothingMode = SmoothingMode.HighQuality
                GTela.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
                GTela.InterpolationMode = InterpolationMode.HighQualityBicubic
                primeiravez = False
            End If

            ' RETANGULO reads "x1,y1,x2,y2" as two opposite corners, with an optional fifth field
            ' naming a fill colour.
            Virg1 = InStr(1, EXPR9, ",")
            Virg2 = InStr(Virg1 + 1, EXPR9, ",")
            Virg3 = InStr(Virg2 + 1, EXPR9, ",")
            Virg4 = InStr(Virg3 + 1, EXPR9, ",")
            ' This check comes before the comma count, unlike in ELIPSE: with no fourth comma, a
            ' second word in the last field is a colour name whose separating comma is missing.
            If Virg4 = 0 And Virg3 <> 0 And InStr(1, Trim(Mid(EXPR9, Virg3 + 1)), " ") <> 0 Then
                A = errado(52, "", i)
                Return resp
            End If
            ' Fewer than three commas raises error 25, the same code ELIPSE uses for missing
            ' fields.
            If Virg1 = 0 Or Virg2 = 0 Or Virg3 = 0 Then
                A = errado(25, "", i)
                Return resp
            End If

            EXPR99 = Trim(Mid(EXPR9, 1, Virg1 - 1))
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    TIPO9 = XTIPOVAR
                    ARRANJO9 = XINDARRANJO
                    IND9 = XINDVAR
                    If IND9 = 0 Or TIPO9 <> 1 Then
                        A = errado(32, VARIA9, i)
                        Return resp
                    End If
                    If ARRANJO9 > 0 Then
                        pontox8 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                    Else
                        pontox8 = VALOR_NUM(IND9)
                    End If
                Else
                    pontox8 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If

            EXPR99 = Trim(Mid(EXPR9, Virg1 + 1, Virg2 - (Virg1 + 1)))
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    TIPO9 = XTIPOVAR
                    ARRANJO9 = XINDARRANJO
                    IND9 = XINDVAR
                    If IND9 = 0 Or TIPO9 <> 1 Then
                        A = errado(32, VARIA9, i)
                        Return resp
                    End If
                    If ARRANJO9 > 0 Then
                        pontoy8 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                    Else
                        pontoy8 = VALOR_NUM(IND9)
                    End If
                Else
                    pontoy8 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If

            EXPR99 = Trim(Mid(EXPR9, Virg2 + 1, Virg3 - (Virg2 + 1)))
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    TIPO9 = XTIPOVAR
                    ARRANJO9 = XINDARRANJO
                    IND9 = XINDVAR
                    If IND9 = 0 Or TIPO9 <> 1 Then
                        A = errado(32, VARIA9, i)
                        Return resp
                    End If
                    If ARRANJO9 > 0 Then
                        pontox9 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                    Else
                        pontox9 = VALOR_NUM(IND9)
                    End If
                Else
                    pontox9 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If

            If Virg4 > 0 Then
                EXPR99 = Trim(Mid(EXPR9, Virg3 + 1, Virg4 - (Virg3 + 1)))
            Else
                EXPR99 = Trim(Mid(EXPR9, Virg3 + 1, Len(EXPR9) - Virg3))
            End If
            If EXPR99 <> "" Then
                If Asc(Strings.Left(EXPR99, 1)) > 64 Then
                    VARIA9 = EXPR99
                    A = localiza_variavel(VARIA9)
                    If yCalc = False Then Return resp
                    TIPO9 = XTIPOVAR
                    ARRANJO9 = XINDARRANJO
                    IND9 = XINDVAR
                    If IND9 = 0 Or TIPO9 <> 1 Then
                        A = errado(32, VARIA9, i)
                        Return resp
                    End If
                    If ARRANJO9 > 0 Then
                        pontoy9 = VALOR_ARRANJO_NUM(IND9, ARRANJO9)
                    Else
                        pontoy9 = VALOR_NUM(IND9)
                    End If
                Else
                    pontoy9 = Xdec(EXPR99)
                    If yCalc = False Then Return resp
                End If
            End If

            ' Both corners are mapped to pixels here; the lines below turn the second corner into
            ' a width and height.
            X_aux = XCENTRO + (pontox8 * ((XMAX - XCENTRO) / Xescala))
            Y_aux = YCENTRO - (pontoy8 * ((YMAX - YCENTRO) / Yescala))
            X_aux1 = XCENTRO + (pontox9 * ((XMAX - XCENTRO) / Xescala))
            Y_aux1 = YCENTRO - (pontoy9 * ((YMAX - YCENTRO) / Yescala))

            ' The corner nearer the screen's top left becomes the drawing origin and the other a
            ' width and height, so the shape covers both given corners in any order. Example:
            ' (0,0) and (2,-1) map to 400,300 and 480,340, giving width 80 and height 40.
            X_aux1 = X_aux1 - X_aux
            Y_aux1 = Y_aux1 - Y_aux
            If X_aux1 < 0 Then X_aux = X_aux + X_aux1 : X_aux1 = -X_aux1
            If Y_aux1 < 0 Then Y_aux = Y_aux + Y_aux1 : Y_aux1 = -Y_aux1

            If Virg4 > 0 Then
                EXPR99 = Trim(Mid(EXPR9, Virg4 + 1, Len(EXPR9) - Virg4))
                If EXPR99 <> "" Then
                    cor_preenchimento = Cores(EXPR99)
                    graf_preenchimento = New SolidBrush(C_moldura(cor_preenchimento))
                    ' Filling uses the normalised origin and size, so a rectangle whose corners
                    ' are given in any order is still filled.
                    GTela.FillRectangle(graf_preenchimento, X_aux, Y_aux, X_aux1, Y_aux1)
                    graf_preenchimento.Dispose()
                    pctTela.Image = Gbitmap
                    resp = True
                End If
            Else
                graf_cor = C_moldura(corgraf)
                Using caneta As New Pen(graf_cor, TamanhoPonto)
                    ' The outline uses the same normalised box, drawn with the current colour and
                    ' point size.
                    GTela.DrawRectangle(caneta, X_aux, Y_aux, X_aux1, Y_aux1)
                End Using

                pctTela.Image = Gbitmap
                resp = True
            End If
            Return resp
        End If
        ' Any command name not matched by the branches above returns False.
        Return resp
    End Function
End Class
