''' <summary>
''' Main editor window: it opens and saves .ALG3 text files, keeps the text in the rich text box
''' txtalg, rewrites it with canonical keyword spelling and block indentation, colors keywords,
''' quoted strings and // comments, and passes the text to FrmTela1 to run. Comandos must fill
''' Nome_Comando before estruturar can use it; estruturar rebuilds the whole text, while
''' Ajustar_linha only recolors and is started by linhastatus when the caret reaches another line
''' after an edit. The open, save, new and exit paths share the flags salvou, sair, abrir and
''' executou, so unsaved text prompts before it is dropped. Handlers for search and replace, margin
''' width, font, serial port and resizing share fields such as XPOSICUR, the last known caret index.
''' </summary>
Public Class FrmINTERS
    Dim p As Integer
    ''' <summary>
    ''' True while estruturar or Ajustar_linha is changing txtalg, so txtalg_TextChanged doesn't
    ''' take their edits for user edits.
    ''' </summary>
    Dim flag_ajustar As Boolean = False
    Dim palavras_chaves As New List(Of String)
    Dim flagstatus As Boolean
    Dim ok As Boolean
    ''' <summary>
    ''' Keyword spellings in slots 1 to Numero_Comandos; slot 0 is never filled. estruturar and
    ''' Ajustar_linha search for them in this order, so a later, longer entry such as "Declare
    ''' Arranjo " is colored over an earlier "Declare ".
    ''' </summary>
    Dim Nome_Comando(110) As Object
    Dim cod_comando(110) As Object
    Dim Numero_Comandos As Integer
    ''' <summary>
    ''' Set by user edits and cleared after each recolor; linhastatus recolors only when it is set.
    ''' </summary>
    Dim Alterou_Linha As Boolean
    Dim Pos_Cur As Integer
    Dim linhaposi As Integer
    Dim Xposant As Integer
    ''' <summary>
    ''' Line number, counted from 1, where the caret last stood; linhastatus compares the new line
    ''' against it to spot a line change.
    ''' </summary>
    Dim Linha_Anterior As Integer
    Dim i As Integer
    Dim mensagem As String
    Dim fileReader As String
    Dim oneFontFamily As FontFamily
    Dim oneauxiliar As String
    Dim difwidth As Integer
    Dim difheight As Integer
    Dim MARG As Integer
    Dim xalg As String
    ''' <summary>
    ''' Current indentation in spaces while estruturar rebuilds the text; it moves up and down by
    ''' MARG and is kept at zero or above.
    ''' </summary>
    Dim XMARG As Integer
    Dim XPOSI As Integer
    Dim INICIO As Integer
    ''' <summary>
    ''' Caret index recorded by the key, mouse and search handlers; recoloring restores the caret to
    ''' it, and the search starts one past it.
    ''' </summary>
    Dim XPOSICUR As Integer
    Dim nomefonte As String
    Dim fonteauxiliar As String
    Dim txtalg_width_aux As Integer
    Dim txtalg_height_aux As Integer
    ''' <summary>
    ''' Positions of paired double quotes, counted from 1 as InStr returns them. The first quote
    ''' opens entry 1, the second closes it, and so on; indexes 1 to 600 hold the pairs.
    ''' </summary>
    Dim Aspa_Inicio(600) As Integer
    Dim Aspa_Fim(600) As Integer
    Dim N_Aspa As Integer
    Dim Aspa_Flag As Boolean
    Dim Dentro_Aspa As Boolean
    Dim Nome_com As String
    Dim TXT_AUXILIAR As String
    Dim tam As Integer
    Dim ASPA As String
    Dim sachar As String
    Dim XL As String
    Dim xll As String
    Dim FLAG As Integer
    Dim MUDOU As Boolean
    Dim regs As Boolean
    Dim xmarg_ant As Integer

    Private Sub mnFim_Click(sender As Object, e As EventArgs) Handles mnFim.Click
        ' sair tells mnSalvar_Click to end the program once the file is written.
        sair = True
        ' When the text is already saved, or the user answers No, the End below closes the program
        ' without saving.
        If Not salvou Then
            If MsgBox("Este arquivo foi alterado!" & vbCrLf & "Deseja salvá-lo?", MsgBoxStyle.YesNo, "Salvar arquivo") = vbYes Then
                Call mnSalvar_Click(sender, e)
                ' Back here only when the save was cancelled: the program goes on.
                sair = False
                Exit Sub
            End If
        End If
        End
    End Sub

    Private Sub mnAbrir_Click(sender As Object, e As EventArgs) Handles mnAbrir.Click
        ' From here on a failing statement is skipped and the next one runs. Only a file that
        ' can't be read is reported.
        On Error Resume Next
        Dim ofd As System.Windows.Forms.DialogResult
        ' abrir is set while the save runs and cleared again right below, whatever the answer was.
        If Not salvou And Not abrir Then
            If MsgBox("Este arquivo foi alterado!" & vbCrLf & "Deseja salvá-lo?", MsgBoxStyle.YesNo, "Salvar arquivo") = vbYes Then
                abrir = True
                mnSalvar_Click(sender, e)
            End If
        End If
        abrir = False
        OpenFileDialog1.Title = "Abrir arquivos *.ALG3"
        OpenFileDialog1.InitialDirectory = diretorio
        OpenFileDialog1.RestoreDirectory = False
        OpenFileDialog1.Filter = "Algoritmos INTER-S V.3.0 (*.ALG3)|*.ALG3"
        OpenFileDialog1.FilterIndex = 1
        ofd = OpenFileDialog1.ShowDialog
        If ofd = System.Windows.Forms.DialogResult.Cancel Then
        Else
            diretorio = OpenFileDialog1.FileName
            ' Leaves in diretorio the folder up to and with the last "\" or "/", e.g.
            ' "C:\pasta\teste.ALG3" becomes "C:\pasta\"; the drive is in it, so unidade is emptied.
            ' With no separator the loop ends at i = -1 and diretorio is empty.
            For i = diretorio.Length - 1 To 0 Step -1
                If InStr("\/", diretorio.Substring(i, 1)) > 0 Then Exit For
            Next


            diretorio = diretorio.Substring(0, i + 1)
            unidade = ""
            nomearq = OpenFileDialog1.SafeFileName
            ' The editor stays hidden while its text and colors are replaced, and is shown again
            ' once estruturar has reformatted it, or when the read fails.
            txtalg.Visible = False
            txtalg.SelectionStart = 0
            txtalg.SelectionLength = Len(txtalg.Text)
            txtalg.SelectionColor = Color.Black
            txtalg.Text = ""
            txtalg.SelectionStart = 0
            txtalg.SelectionLength = 0
            ' Reads with the same encoding that mnSalvar_Click uses to write, so characters such
            ' as "ã" come back the same.
            fileReader = My.Computer.FileSystem.ReadAllText(OpenFileDialog1.FileName, System.Text.Encoding.Default)
            If Err.Number <> 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Critical, "Abrir arquivo")
                txtalg.Visible = True
                Exit Sub
            End If
            txtalg.Text = fileReader
            txtalg.SelectAll()
            ' One font for the whole text; estruturar then recolors only, leaving the font as it
            ' is.
            txtalg.SelectionFont = New Font(nomefonte, TamanhoFonte)
            txtalg.DeselectAll()
            Call estruturar()
            txtalg.Visible = True
            Me.Text = "Inter-S Versão 3.0 (" & nomearq & ")"
        End If
        ' Runs whether the dialog was cancelled or not.
        salvou = True
        executou = False
    End Sub

    Private Sub FrmINTERS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NomePortaSerial = "nenhuma"
        BaudPortaSerial = 0
        ' The list holds the serial port names present at startup; ToolStripButton1 refreshes it.
        cmbporta.Items.AddRange(IO.Ports.SerialPort.GetPortNames)
        lblstatus.Text = ""
        TamanhoFonte = 14
        Me.WindowState = FormWindowState.Maximized
        Me.pcterro.Visible = False
        Me.txtalg.Text = ""
        salvou = True
        executou = False
        sair = False
        Me.Text = "Inter-S Versão 3.0 (" & nomearq & ")"
        margem_padrao = 3
        LarguraForm = Me.Width
        ComprimentoForm = Me.Height
        ok = False
        nomefonte = "Courier New"
        fonteauxiliar = "nada"
        ' Picks the first installed family whose name starts with nomefonte, ignoring case. The
        ' name is padded with 12 spaces so Substring never runs past a shorter name; the longest
        ' name tried, "Courier New", has 11 letters. fonteauxiliar keeps the first family listed,
        ' which is the last resort.
        For Each oneFontFamily In FontFamily.Families
            If fonteauxiliar = "nada" Then fonteauxiliar = oneFontFamily.Name
            oneauxiliar$ = oneFontFamily.Name & "            "
            If UCase(Trim(oneauxiliar.Substring(0, Len(nomefonte)))) = UCase(nomefonte) Then
                nomefonte = oneFontFamily.Name
                ok = True
                Exit For
            End If
        Next
        '
        ' Verifica se a fonte "Consolas" está instalada
        '
        If Not ok Then
            nomefonte = "Consolas"
            For Each oneFontFamily In FontFamily.Families
                oneauxiliar$ = oneFontFamily.Name & "            "
                If UCase(Trim(oneauxiliar.Substring(0, Len(nomefonte)))) = UCase(nomefonte) Then
                    nomefonte = oneFontFamily.Name
                    ok = True
                    Exit For
                End If
            Next
        End If
        '
        ' Verifica se a fonte "Courier" está instalada
        '
        If Not ok Then
            nomefonte = "Courier"
            For Each oneFontFamily In FontFamily.Families
                oneauxiliar$ = oneFontFamily.Name & "            "
                If UCase(Trim(oneauxiliar.Substring(0, Len(nomefonte)))) = UCase(nomefonte) Then
                    nomefonte = oneFontFamily.Name
                    ok = True
                    Exit For
                End If
            Next
        End If
        If Not ok Then
            ' With nomefonte set to "A", the first family whose name begins with A is taken.
            nomefonte = "A"
            For Each oneFontFamily In FontFamily.Families
                oneauxiliar$ = oneFontFamily.Name & "            "
                If UCase(Trim(oneauxiliar.Substring(0, Len(nomefonte)))) = UCase(nomefonte) Then
                    nomefonte = oneFontFamily.Name
                    ok = True
                    Exit For
                End If
            Next
        End If
        If Not ok Then nomefonte = fonteauxiliar
        ' The warning depends only on the first seven letters of the chosen name: any family not
        ' starting with "Courier" shows it.
        If UCase(Trim(Strings.Left(nomefonte, 7))) <> "COURIER" Then
            mensagem = "Para que o Inter-S funcione adequadamente" & vbCrLf
            mensagem &= "instale a fonte 'Consolas' em seu sistema." & vbCrLf
            mensagem &= "Como esta fonte não foi encontrada, o Inter-S" & vbCrLf
            mensagem &= "utilizará uma fonte alternativa, que talvez" & vbCrLf
            mensagem &= "possa apresentar imperfeições de tela." & vbCrLf
            MessageBox.Show(mensagem, "Fonte não encontrada", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        Randomize()
        flagstatus = True
        ' When flagabrir is set, the file named by unidade, diretorio and nomearq is loaded at
        ' startup; Comandos runs first because estruturar needs Nome_Comando filled.
        If flagabrir Then
            Me.Text = "Inter-S Versão 3.0 (" & nomearq & ")"
            fileReader = My.Computer.FileSystem.ReadAllText(unidade & diretorio & nomearq, System.Text.Encoding.Default)
            txtalg.Text = fileReader
            Call Comandos()
            Call estruturar()
            salvou = True
            executou = False
            flagabrir = False
        End If
        ' The font is applied after any startup load, so loaded text is shown in the chosen font
        ' too.
        Me.txtalg.SelectAll()
        Me.txtalg.SelectionFont = New Font(nomefonte, TamanhoFonte)
        Me.txtalg.DeselectAll()
        Call Comandos()
        Linha_Anterior = 1
        Xposant = 1


    End Sub

    Private Sub mnMargem0_Click(sender As Object, e As EventArgs) Handles mnMargem0.Click
        ' The new step is used from the next estruturar on; text already shown keeps its
        ' indentation until then.
        margem_padrao = 0
        Me.mnMargem1.Checked = False
        Me.mnMargem2.Checked = False
        Me.mnMargem3.Checked = False
        Me.mnMargem4.Checked = False
        Me.mnMargem5.Checked = False
        Me.mnMargem6.Checked = False

    End Sub

    Private Sub mnExecutar_Click(sender As Object, e As EventArgs) Handles mnExecutar.Click
        ' Text of 10 characters or fewer after trimming does nothing.
        If Len(Trim(txtalg.Text)) > 10 Then
            ' Shared run state is reset before each run, so one run starts clean of the last.
            PASSO = False
            xlinha = 1
            xcoluna = 1
            xcor = QBColor(0)
            executando = False
            pausa = False
            ftecla = False
            tecla = 0
            SaidaComErro = False
            xpasso = True
            rec.arranjo = 0
            rec.ativado = False
            rec.indvar = 0
            rec.tipovar = 0
            rec.valor = ""
            ' The run gets a copy of the editor text, so edits made during the run don't reach it.
            FrmTela1.txtaux.Text = Me.txtalg.Text
            FrmTela1.Show()
        End If
    End Sub


    Private Sub mnSalvar_Click(sender As Object, e As EventArgs) Handles mnSalvar.Click
        ' Text is reindented and recolored before writing, so the file holds the formatted
        ' version.
        Call estruturar()

        ' The editor stays disabled while the dialog is open; both the cancel path and the success
        ' path enable it again.
        Call desabilita()
        SaveFileDialog1.Title = "Salvar arquivo *.ALG3"
        SaveFileDialog1.InitialDirectory = unidade & diretorio
        SaveFileDialog1.FileName = nomearq
        SaveFileDialog1.Filter = "Algoritmo INTER-S V.3.0 (*.ALG3)|*.ALG3"
        SaveFileDialog1.FilterIndex = 1
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Call habilita()
            Exit Sub
        End If
        ' False overwrites the file instead of appending.
        My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, txtalg.Text, False, System.Text.Encoding.Default)
        ' nomearq now holds the full path, while mnAbrir_Click stores only the file name.
        nomearq = SaveFileDialog1.FileName
        salvou = True
        executou = False
        Call habilita()
        Me.Text = "Inter-S Versão 3.0 (" & nomearq & ")"
        ' Exit path started by mnFim_Click: the program ends only after the file has been written.
        If sair Then End
        txtalg.Focus()
    End Sub
    Private Sub mnMargem1_Click(sender As Object, e As EventArgs) Handles mnMargem1.Click
        margem_padrao = 1
        Me.mnMargem0.Checked = False
        Me.mnMargem2.Checked = False
        Me.mnMargem3.Checked = False
        Me.mnMargem4.Checked = False
        Me.mnMargem5.Checked = False
        Me.mnMargem6.Checked = False

    End Sub

    Private Sub mnMargem2_Click(sender As Object, e As EventArgs) Handles mnMargem2.Click
        margem_padrao = 2
        Me.mnMargem0.Checked = False
        Me.mnMargem1.Checked = False
        Me.mnMargem3.Checked = False
        Me.mnMargem4.Checked = False
        Me.mnMargem5.Checked = False
        Me.mnMargem6.Checked = False

    End Sub

    Private Sub mnIniciarEstruturacao_Click(sender As Object, e As EventArgs) Handles mnIniciarEstruturacao.Click
        Call estruturar()
        txtalg.Focus()
    End Sub

    Private Sub mnMargem3_Click(sender As Object, e As EventArgs) Handles mnMargem3.Click
        margem_padrao = 3
        Me.mnMargem0.Checked = False
        Me.mnMargem1.Checked = False
        Me.mnMargem2.Checked = False
        Me.mnMargem4.Checked = False
        Me.mnMargem5.Checked = False
        Me.mnMargem6.Checked = False

    End Sub

    Private Sub mnLocalizar_Click(sender As Object, e As EventArgs) Handles mnLocalizar.Click
        Me.lblmsgloca.Text = ""
        ' The search box opens empty of messages; btnlocaprox_Click then searches from the caret
        ' onward.
        Me.grbloca.Visible = True
        Me.txtloca.Focus()

    End Sub

    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        Call mnFim_Click(sender, e)
        End
    End Sub

    Private Sub mnMargem4_Click(sender As Object, e As EventArgs) Handles mnMargem4.Click
        margem_padrao = 4
        Me.mnMargem0.Checked = False
        Me.mnMargem1.Checked = False
        Me.mnMargem2.Checked = False
        Me.mnMargem3.Checked = False
        Me.mnMargem5.Checked = False
        Me.mnMargem6.Checked = False

    End Sub

    Private Sub mnNovo_Click(sender As Object, e As EventArgs) Handles mnNovo.Click
        ' Any unsaved text must be saved or discarded before the editor is cleared.
        If Not salvou Then
            Call desabilita()
            If MsgBox("Este arquivo foi alterado!" & vbCrLf & "Deseja salvá-lo?", MsgBoxStyle.YesNo, "Salvar arquivo") = vbYes Then
                Call mnSalvar_Click(sender, e)
                ' A cancelled save keeps the text.
                If Not salvou Then Call habilita() : Exit Sub
            End If
            Call habilita()
        End If
        ' The title shows this name until the file is saved under another.
        nomearq = "SemNome.ALG"
        Me.Text = "Inter-S Versão 3.0 (" & nomearq & ")"
        txtalg.Text = ""
        salvou = True
        executou = False
        txtalg.Focus()
    End Sub

    Private Sub btnnovo_Click(sender As Object, e As EventArgs) Handles btnnovo.Click
        Call mnNovo_Click(sender, e)
    End Sub

    Private Sub btnabrir_Click(sender As Object, e As EventArgs) Handles btnabrir.Click
        Call mnAbrir_Click(sender, e)
    End Sub

    Private Sub btnsalvar_Click(sender As Object, e As EventArgs) Handles btnsalvar.Click
        Call mnSalvar_Click(sender, e)

    End Sub

    Private Sub btnestruturar_Click(sender As Object, e As EventArgs) Handles btnestruturar.Click
        Call mnIniciarEstruturacao_Click(sender, e)
    End Sub

    Private Sub btnexecutar_Click(sender As Object, e As EventArgs) Handles btnexecutar.Click
        Call mnExecutar_Click(sender, e)
    End Sub

    Private Sub mnMargem5_Click(sender As Object, e As EventArgs) Handles mnMargem5.Click
        margem_padrao = 5
        Me.mnMargem0.Checked = False
        Me.mnMargem1.Checked = False
        Me.mnMargem2.Checked = False
        Me.mnMargem3.Checked = False
        Me.mnMargem4.Checked = False
        Me.mnMargem6.Checked = False

    End Sub

    Private Sub btnfechaerro_Click(sender As Object, e As EventArgs) Handles btnfechaerro.Click
        Me.pcterro.Visible = False
    End Sub
    Private Sub mnFonte_Click(sender As Object, e As EventArgs) Handles mnFonte.Click
        ' The dialog starts from txtfonte's font, not the editor's current one. Cancel changes
        ' nothing.
        Me.FontDialog1.Font = Me.txtfonte.Font
        If Me.FontDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
        nomefonte = Me.FontDialog1.Font.Name
        TamanhoFonte = CInt(Me.FontDialog1.Font.Size)
        Me.txtalg.SelectAll()
        Me.txtalg.SelectionFont = New Font(nomefonte, TamanhoFonte)
        Me.txtalg.DeselectAll()
        Call estruturar()

    End Sub

    Private Sub mnPIE_Click(sender As Object, e As EventArgs) Handles mnPIE.Click
        FrmPlaca.Show()
    End Sub

    Private Sub mnCores_Click(sender As Object, e As EventArgs) Handles mnCores.Click
        frmcores.Show()
    End Sub

    Private Sub btncores_Click(sender As Object, e As EventArgs) Handles btncores.Click
        Call mnCores_Click(sender, e)
    End Sub

    Private Sub btnlocaprox_Click(sender As Object, e As EventArgs) Handles btnlocaprox.Click
        If Len(Trim(txtloca.Text)) > 0 Then
            ' Search starts one past XPOSICUR, so repeated clicks step from one match to the next.
            ' Find returns the index counted from 0, or -1 when nothing is found;
            ' RichTextBoxFinds.None ignores case.
            p = txtalg.Find(txtloca.Text, XPOSICUR + 1, txtalg.TextLength, RichTextBoxFinds.None)
            If p > 0 Then
                txtalg.SelectionStart = p
                XPOSICUR = p
                txtalg.SelectionLength = Len(txtloca.Text)
                ' With HideSelection off, the match stays highlighted while focus is in the search
                ' box.
                txtalg.HideSelection = False
                XPOSICUR = txtalg.SelectionStart
                linhaposi = txtalg.GetLineFromCharIndex(XPOSICUR) + 1
                lblstatus.Text = " Linha: " & Str(linhaposi)
                Me.Refresh()
                ' Replacing is allowed only right after a successful search, so btnsubst_Click
                ' always replaces the match just found.
                btnsubst.Enabled = True
                lblmsgloca.Text = ""
            Else
                ' With no further match, the caret goes back to where the search started.
                txtalg.SelectionStart = XPOSICUR
                txtalg.SelectionLength = 0
                lblmsgloca.Text = "Nenhuma ocorrência encontrada abaixo deste ponto"
                btnsubst.Enabled = False
            End If
        Else

        End If

    End Sub

    Private Sub txtalg_TextChanged(sender As Object, e As EventArgs) Handles txtalg.TextChanged
        ' Edits made by recoloring are left out.
        If Not flag_ajustar Then Alterou_Linha = True

    End Sub

    Private Sub txtalg_KeyUp(sender As Object, e As KeyEventArgs) Handles txtalg.KeyUp
        XPOSICUR = txtalg.SelectionStart
        ' One key release right after executou was set counts as saved and clears the flag; any
        ' other key release marks the text unsaved.
        If Not executou Then
            salvou = False
        Else
            salvou = True
            executou = False
        End If
        ' Only keys that can move to another line check for a line change and recolor.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Call linhastatus()
            Alterou_Linha = False
        Else

        End If


    End Sub

    Private Sub btnsubst_Click(sender As Object, e As EventArgs) Handles btnsubst.Click

        ' A blank replacement text replaces nothing, but the button is still disabled.
        If Len(Trim(txtsub.Text)) > 0 Then
            ' Replaces the selection left by the last successful search.
            txtalg.SelectedText = txtsub.Text
            ' The caret already stands after the inserted text.
            XPOSICUR = txtalg.SelectionStart
            txtalg.SelectionStart = XPOSICUR
            ' The editor is disabled while the caret and color are reset, and focus is set back to
            ' it afterwards.
            txtalg.Enabled = False
            txtalg.SelectionStart = XPOSICUR
            txtalg.SelectionLength = 0
            txtalg.SelectionColor = Color.Black
            txtalg.Enabled = True
            txtalg.Focus()
        End If
        btnsubst.Enabled = False
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.grbloca.Visible = False
    End Sub

    Private Sub mnSobre_Click(sender As Object, e As EventArgs) Handles mnSobre.Click
        frmsobre.Show()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        cmbporta.Items.Clear()
        cmbporta.Items.AddRange(IO.Ports.SerialPort.GetPortNames)
        cmbporta.Text = ""

    End Sub

    Private Sub cmbporta_TextChanged(sender As Object, e As EventArgs) Handles cmbporta.TextChanged
        ' The port name is taken as typed or chosen, without checking it against the list.
        NomePortaSerial = cmbporta.Text
        txtalg.Focus()

    End Sub

    Private Sub cmbporta_MouseLeave(sender As Object, e As EventArgs) Handles cmbporta.MouseLeave
        txtalg.Focus()
    End Sub

    Private Sub cmbbaud_MouseLeave(sender As Object, e As EventArgs) Handles cmbbaud.MouseLeave
        txtalg.Focus()
    End Sub

    Private Sub cmbbaud_TextChanged(sender As Object, e As EventArgs) Handles cmbbaud.TextChanged
        ' Val reads the leading number, so text that doesn't start with digits gives 0.
        BaudPortaSerial = Val(cmbbaud.Text)
        txtalg.Focus()
    End Sub

    Private Sub mnImprimir_Click(sender As Object, e As EventArgs) Handles mnImprimir.Click
        frmImprimir.Show()
    End Sub

    Private Sub btnimprimir_Click(sender As Object, e As EventArgs) Handles btnimprimir.Click
        Call mnImprimir_Click(sender, e)
    End Sub

    Private Sub mnAjuda_Click(sender As Object, e As EventArgs) Handles mnAjuda.Click
        frmajuda.Show()
    End Sub

    Private Sub TestesToolStripMenuItem_Click(sender As Object, e As EventArgs)
        frmtestes.Show()
    End Sub

    Private Sub btnajuda_Click(sender As Object, e As EventArgs) Handles btnajuda.Click
        Call mnAjuda_Click(sender, e)
    End Sub

    Private Sub mnMargem6_Click(sender As Object, e As EventArgs) Handles mnMargem6.Click
        margem_padrao = 6
        Me.mnMargem0.Checked = False
        Me.mnMargem1.Checked = False
        Me.mnMargem2.Checked = False
        Me.mnMargem3.Checked = False
        Me.mnMargem4.Checked = False
        Me.mnMargem5.Checked = False


    End Sub

    Private Sub FrmINTERS_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

        '
        ' Se ainda não existe valor de "largura" e "comprimento" da tela,
        ' primeiramente atribui os valores presentes em "LarguraForm" e
        ' "ComprimentoForm".
        '
        If Me.WindowState = FormWindowState.Normal And primeiravez Then
            LarguraForm = Me.Width
            ComprimentoForm = Me.Height
            txtalg_width_aux = txtalg.Width
            txtalg_height_aux = txtalg.Height
            primeiravez = False
            Exit Sub
        End If
        '
        ' Foi alterado o tamanha da janela e é preciso redimensionar os componentes
        '
        difwidth = Me.Width - LarguraForm
        difheight = Me.Height - ComprimentoForm

        ' The editor grows by the same amount as the form: the form going from 800 to 1000 wide
        ' gives difwidth 200, and an editor 600 wide becomes 800.
        txtalg_width_aux += difwidth
        txtalg_height_aux += difheight
        txtalg.Width = txtalg_width_aux
        txtalg.Height = txtalg_height_aux
        LarguraForm = Me.Width
        ComprimentoForm = Me.Height
        ' The search panel and error panel stay 18 pixels in from the editor's right edge.
        Me.grbloca.Left = txtalg.Width - grbloca.Width - 18
        Me.pcterro.Left = txtalg.Width - pcterro.Width - 18
    End Sub
    ''' <summary>
    ''' Fills the keyword table that estruturar and Ajustar_linha search; call it before either of
    ''' them.
    ''' </summary>
    Public Sub Comandos()
        Nome_Comando(1) = "Ftecla"
        Nome_Comando(2) = "Xclick"
        Nome_Comando(3) = "Yclick"
        Nome_Comando(4) = "Corclick"
        ' Spaces around an entry are part of it: " Ate " matches only as a separate word, while
        ' "Se " matches "Se" followed by a space anywhere on a line. Both spellings, with and
        ' without accents, are listed.
        Nome_Comando(5) = " Ate "
        Nome_Comando(6) = " Até "
        Nome_Comando(7) = " Faca"
        Nome_Comando(8) = " Faça"
        Nome_Comando(9) = " Entao"
        Nome_Comando(10) = " Então"
        Nome_Comando(11) = "VaPara "
        Nome_Comando(12) = "Chame "
        Nome_Comando(13) = "Interrompa"
        Nome_Comando(14) = "Se "
        Nome_Comando(15) = " Digital "
        Nome_Comando(16) = " Analógica "
        Nome_Comando(17) = " Analogica "
        Nome_Comando(18) = "Escreva "
        Nome_Comando(19) = "Abra_Serial"
        Nome_Comando(20) = "Feche_Serial"
        Nome_Comando(21) = "Envie_Serial"
        Nome_Comando(22) = "Receba_Serial"
        Nome_Comando(23) = "Círculo "
        Nome_Comando(24) = "Ponto "
        Nome_Comando(25) = "Escala "
        Nome_Comando(26) = "Passo "
        Nome_Comando(27) = "FimSubRotina"
        Nome_Comando(28) = "SubRotina "
        Nome_Comando(29) = "MolduraDupla "
        Nome_Comando(30) = "Moldura "
        Nome_Comando(31) = "Posicione "
        Nome_Comando(32) = "CorFundo "
        Nome_Comando(33) = "CorTexto "
        Nome_Comando(34) = "Limpa"
        Nome_Comando(35) = "Declare "
        Nome_Comando(36) = "Receba "
        Nome_Comando(37) = "Processe "
        Nome_Comando(38) = "Senao"
        Nome_Comando(39) = "Senão"
        Nome_Comando(40) = "FimSe"
        Nome_Comando(41) = "Rotina"
        Nome_Comando(42) = "FimRotina"
        Nome_Comando(43) = "Pausa"
        Nome_Comando(44) = "Enquanto "
        Nome_Comando(45) = "Para "
        Nome_Comando(46) = "FimPara"
        Nome_Comando(47) = "Caso "
        Nome_Comando(48) = "FimCaso"
        Nome_Comando(49) = "Repita"
        Nome_Comando(50) = "AteQue "
        Nome_Comando(51) = "AtéQue "
        Nome_Comando(52) = "Seja "
        Nome_Comando(53) = "CasoNao "
        Nome_Comando(54) = "CasoNão "
        Nome_Comando(55) = "Declare Arranjo "
        Nome_Comando(56) = "Linha "
        Nome_Comando(57) = "CorPonto "
        Nome_Comando(58) = "FimEnquanto"
        Nome_Comando(59) = "TamanhoPonto "
        Nome_Comando(60) = "Elipse "
        Nome_Comando(61) = "Liga_Saida "
        Nome_Comando(62) = "Liga_Saída "
        Nome_Comando(63) = "Desliga_Saida "
        Nome_Comando(64) = "Desliga_Saída "
        Nome_Comando(65) = "Servo_Motor_1 "
        Nome_Comando(66) = "Servo_Motor_2 "
        Nome_Comando(67) = "Servo_Motor_3 "
        Nome_Comando(68) = "Servo_Motor_4 "
        Nome_Comando(69) = "Servo_Motor_5 "
        Nome_Comando(70) = "P_Saidas "
        Nome_Comando(71) = "P_Saídas "
        Nome_Comando(72) = "Atrase "
        Nome_Comando(73) = "Circulo "
        Nome_Comando(74) = "Som "
        Nome_Comando(75) = "LServo_Motor_1 "
        Nome_Comando(76) = "LServo_Motor_2 "
        Nome_Comando(77) = "LServo_Motor_3 "
        Nome_Comando(78) = "LServo_Motor_4 "
        Nome_Comando(79) = "LServo_Motor_5 "
        Nome_Comando(80) = "Retângulo "
        Nome_Comando(81) = "Retangulo "
        Nome_Comando(82) = "Mostra_Placa"
        Nome_Comando(83) = " Numéricos"
        Nome_Comando(84) = " Numericos"
        Nome_Comando(85) = " Numéricas"
        Nome_Comando(86) = " Numericas"
        Nome_Comando(87) = " Numérico"
        Nome_Comando(88) = " Numerico"
        Nome_Comando(89) = " Numérica"
        Nome_Comando(90) = " Numerica"
        Nome_Comando(91) = " Caracteres"
        Nome_Comando(92) = " Caractere"
        Nome_Comando(93) = "Ative "
        Nome_Comando(94) = "Graf_Posicione "
        Nome_Comando(95) = "Graf_Escreva "
        Nome_Comando(96) = "CoresTexto "
        Nome_Comando(97) = "HabilitaGrade"
        Nome_Comando(98) = "DesabilitaGrade"
        Nome_Comando(99) = "Cor_XY "

        ' Upper bound of the loops over Nome_Comando; it has to match the last filled slot.
        Numero_Comandos = 99
        ' Holds the same 99 strings, in the same order, as Nome_Comando.
        palavras_chaves.Add("Ftecla")
        palavras_chaves.Add("Xclick")
        palavras_chaves.Add("Yclick")
        palavras_chaves.Add("Corclick")
        palavras_chaves.Add(" Ate ")
        palavras_chaves.Add(" Até ")
        palavras_chaves.Add(" Faca")
        palavras_chaves.Add(" Faça")
        palavras_chaves.Add(" Entao")
        palavras_chaves.Add(" Então")
        palavras_chaves.Add("VaPara ")
        palavras_chaves.Add("Chame ")
        palavras_chaves.Add("Interrompa")
        palavras_chaves.Add("Se ")
        palavras_chaves.Add(" Digital ")
        palavras_chaves.Add(" Analógica ")
        palavras_chaves.Add(" Analogica ")
        palavras_chaves.Add("Escreva ")
        palavras_chaves.Add("Abra_Serial")
        palavras_chaves.Add("Feche_Serial")
        palavras_chaves.Add("Envie_Serial")
        palavras_chaves.Add("Receba_Serial")
        palavras_chaves.Add("Círculo ")
        palavras_chaves.Add("Ponto ")
        palavras_chaves.Add("Escala ")
        palavras_chaves.Add("Passo ")
        palavras_chaves.Add("FimSubRotina")
        palavras_chaves.Add("SubRotina ")
        palavras_chaves.Add("MolduraDupla ")
        palavras_chaves.Add("Moldura ")
        palavras_chaves.Add("Posicione ")
        palavras_chaves.Add("CorFundo ")
        palavras_chaves.Add("CorTexto ")
        palavras_chaves.Add("Limpa")
        palavras_chaves.Add("Declare ")
        palavras_chaves.Add("Receba ")
        palavras_chaves.Add("Processe ")
        palavras_chaves.Add("Senao")
        palavras_chaves.Add("Senão")
        palavras_chaves.Add("FimSe")
        palavras_chaves.Add("Rotina")
        palavras_chaves.Add("FimRotina")
        palavras_chaves.Add("Pausa")
        palavras_chaves.Add("Enquanto ")
        palavras_chaves.Add("Para ")
        palavras_chaves.Add("FimPara")
        palavras_chaves.Add("Caso ")
        palavras_chaves.Add("FimCaso")
        palavras_chaves.Add("Repita")
        palavras_chaves.Add("AteQue ")
        palavras_chaves.Add("AtéQue ")
        palavras_chaves.Add("Seja ")
        palavras_chaves.Add("CasoNao ")
        palavras_chaves.Add("CasoNão ")
        palavras_chaves.Add("Declare Arranjo ")
        palavras_chaves.Add("Linha ")
        palavras_chaves.Add("CorPonto ")
        palavras_chaves.Add("FimEnquanto")
        palavras_chaves.Add("TamanhoPonto ")
        palavras_chaves.Add("Elipse ")
        palavras_chaves.Add("Liga_Saida ")
        palavras_chaves.Add("Liga_Saída ")
        palavras_chaves.Add("Desliga_Saida ")
        palavras_chaves.Add("Desliga_Saída ")
        palavras_chaves.Add("Servo_Motor_1 ")
        palavras_chaves.Add("Servo_Motor_2 ")
        palavras_chaves.Add("Servo_Motor_3 ")
        palavras_chaves.Add("Servo_Motor_4 ")
        palavras_chaves.Add("Servo_Motor_5 ")
        palavras_chaves.Add("P_Saidas ")
        palavras_chaves.Add("P_Saídas ")
        palavras_chaves.Add("Atrase ")
        palavras_chaves.Add("Circulo ")
        palavras_chaves.Add("Som ")
        palavras_chaves.Add("LServo_Motor_1 ")
        palavras_chaves.Add("LServo_Motor_2 ")
        palavras_chaves.Add("LServo_Motor_3 ")
        palavras_chaves.Add("LServo_Motor_4 ")
        palavras_chaves.Add("LServo_Motor_5 ")
        palavras_chaves.Add("Retângulo ")
        palavras_chaves.Add("Retangulo ")
        palavras_chaves.Add("Mostra_Placa")
        palavras_chaves.Add(" Numéricos")
        palavras_chaves.Add(" Numericos")
        palavras_chaves.Add(" Numéricas")
        palavras_chaves.Add(" Numericas")
        palavras_chaves.Add(" Numérico")
        palavras_chaves.Add(" Numerico")
        palavras_chaves.Add(" Numérica")
        palavras_chaves.Add(" Numerica")
        palavras_chaves.Add(" Caracteres")
        palavras_chaves.Add(" Caractere")
        palavras_chaves.Add("Ative ")
        palavras_chaves.Add("Graf_Posicione ")
        palavras_chaves.Add("Graf_Escreva ")
        palavras_chaves.Add("CoresTexto ")
        palavras_chaves.Add("HabilitaGrade")
        palavras_chaves.Add("DesabilitaGrade")
        palavras_chaves.Add("Cor_XY ")

    End Sub

    ''' <summary>
    ''' Rebuilds the whole text in three passes: it sets keyword spelling outside quotes, reindents
    ''' every line from its block keywords, then colors keywords blue, quoted strings firebrick and
    ''' // comments green. Each coloring pass overwrites the one before it.
    ''' </summary>
    Public Sub estruturar()
        txtalg.HideSelection = True
        flag_ajustar = True
        ' The wait cursor stays until the rebuild ends.
        txtalg.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Pos_Cur = txtalg.SelectionStart
        txtalg.Visible = False
        txtalg.SelectionStart = 0
        txtalg.SelectionLength = Len(txtalg.Text)
        ' All text goes back to black before coloring, so old colors don't stay on moved text.
        txtalg.SelectionColor = Color.Black


        ' txtaux holds the work copy, so txtalg is replaced only once, with the final text.
        txtaux.Text = txtalg.Text

        MARG = margem_padrao
        xalg = ""
        XMARG = 0
        XPOSI = Len(txtaux.Text)
        INICIO = 1
        TXT_AUXILIAR = txtaux.Text
        N_Aspa = 0
        Aspa_Flag = False

        Dim yy, P_Linha As Object
        Dim hh As Integer = 1
        Do While hh > 0
            ' Quotes alternate between opening and closing. For Escreva "a se b" the quotes stand
            ' at 9 and 16, giving Aspa_Inicio(1) = 9 and Aspa_Fim(1) = 16.
            hh = InStr(hh, txtaux.Text, """", vbBinaryCompare)

            If hh > 0 Then
                If Not Aspa_Flag Then
                    N_Aspa += 1
                    Aspa_Inicio(N_Aspa) = hh
                    Aspa_Flag = True
                Else
                    Aspa_Fim(N_Aspa) = hh
                    Aspa_Flag = False
                End If
                hh += 1
            End If
        Loop

        Dim tam, hhi As Integer
        ' Each keyword is searched, ignoring case, in an uppercase copy. Matches outside quotes
        ' are overwritten with the table spelling, so "escreva x" becomes "Escreva x". The Mid
        ' statement keeps the text length, so the quote positions stay valid.
        For i = 1 To Numero_Comandos
            Nome_com = UCase(Nome_Comando(i))
            hh = 1
            Do While (hh > 0)
                hh = InStr(hh, UCase(TXT_AUXILIAR), Nome_com, vbTextCompare)
                If hh > 0 Then
                    Dentro_Aspa = False
                    For yy = 1 To N_Aspa
                        ' Only a match strictly between a pair of quotes counts as quoted.
                        If hh > Aspa_Inicio(yy) And hh < Aspa_Fim(yy) Then Dentro_Aspa = True
                    Next
                    If Not Dentro_Aspa Then Mid(TXT_AUXILIAR, hh, Len(Nome_com)) = Nome_Comando(i)
                    ' Moves on by the keyword length minus 2. For " Ate " found at 10 the next
                    ' search starts at 13, so a following keyword can still use position 14, this
                    ' match's trailing space, as its own leading space.
                    hh = hh + Len(Nome_com) - 2
                End If
            Loop
        Next

        txtaux.Text = TXT_AUXILIAR

        Me.Refresh()

        MARG = margem_padrao
        xalg = ""
        XMARG = 0
        XPOSI = Len(txtaux.Text)
        INICIO = 1
        regs = False
        xmarg_ant = 0
        ' One pass per line. It stops when only a single line feed is left, so a trailing newline
        ' doesn't add an extra line.
        While XPOSI >= INICIO And Mid(txtaux.Text, INICIO) <> vbLf
            P_Linha = InStr(INICIO, txtaux.Text, vbLf, vbTextCompare)
            ' The last line, with no line feed, runs to the end of the text.
            If P_Linha = 0 Then P_Linha = Len(txtaux.Text) + 1
            MUDOU = False

            ' Existing indentation is dropped; each line gets its indent anew from XMARG.
            xll = Trim(Mid(txtaux.Text, INICIO, P_Linha - INICIO))
            XL = xll + vbLf
            If Len(xll) > 1 Then
                ' Only applies while regs is set: a line ending in ")" is written and the margin
                ' goes back to xmarg_ant.
                If xll.Substring(Len(xll) - 1, 1) = ")" And regs Then
                    xalg = xalg + Space(XMARG) + XL
                    XMARG = xmarg_ant
                    MUDOU = True
                    regs = False
                End If
            End If
            ' Senao moves back one step for its own line only, then returns, so its branch body is
            ' indented like the Se body.
            If UCase(Mid(XL, 1, 5)) = "SENAO" Or UCase(Mid(XL, 1, 5)) = "SENÃO" Then
                XMARG -= MARG
                If (XMARG < 0) Then XMARG = 0
                xalg = xalg + Space(XMARG) + XL
                XMARG += MARG
                MUDOU = True
            End If
            ' Openers are written at the current margin and then raise it. With MARG 3, "Se x
            ' Entao" sits at column 0 and its body at 3.
            If UCase(Mid(XL, 1, 6)) = "ROTINA" Then
                xalg = xalg + Space(XMARG) + XL
                XMARG += MARG
                MUDOU = True
            End If
            If UCase(Mid(XL, 1, 9)) = "SUBROTINA" Then
                xalg = xalg + Space(XMARG) + XL
                XMARG += MARG
                MUDOU = True
            End If
            If UCase(Mid(XL, 1, 5)) = "CASO " Then
                xalg = xalg + Space(XMARG) + XL
                XMARG += MARG
                MUDOU = True
            End If
            ' Every line starting with "Fim" closes a block. The margin drops before the line is
            ' written, and never below zero, so FimSe lines up with its Se.
            If UCase(Mid(XL, 1, 3)) = "FIM" Then
                XMARG -= MARG
                If (XMARG < 0) Then XMARG = 0
                xalg = xalg + Space(XMARG) + XL
                MUDOU = True
            End If
            ' AteQue closes a Repita block, the same way as the Fim lines.
            If UCase(Mid(XL, 1, 7)) = "ATEQUE " Or UCase(Mid(XL, 1, 7)) = "ATÉQUE " Then
                XMARG -= MARG
                If (XMARG < 0) Then XMARG = 0
                xalg = xalg + Space(XMARG) + XL
                MUDOU = True
            End If
            If UCase(Mid(XL, 1, 3)) = "SE " Then
                xalg = xalg + Space(XMARG) + XL
                XMARG += MARG
                MUDOU = True
            End If
            If UCase(Mid(XL, 1, 6)) = "REPITA" Then
                xalg = xalg + Space(XMARG) + XL
                XMARG += MARG
                MUDOU = True
            End If
            If UCase(Mid(XL, 1, 9)) = "ENQUANTO " Then
                xalg = xalg + Space(XMARG) + XL
                XMARG += MARG
                MUDOU = True
            End If
            If UCase(Mid(XL, 1, 5)) = "PARA " Then
                xalg = xalg + Space(XMARG) + XL
                XMARG += MARG
                MUDOU = True
            End If
            ' Other lines, blank ones too, take the current margin, so an empty line inside a
            ' block gets spaces.
            If Not MUDOU Then xalg += Space(XMARG) + XL


            INICIO = P_Linha + 1
        End While
        ' Assigning Text replaces the whole content, dropping earlier formatting, and raises
        ' TextChanged, which flag_ajustar keeps from counting as a user edit.
        txtaux.Text = xalg
        txtalg.Text = txtaux.Text

        ' Quotes are scanned again because reindenting moved them.
        N_Aspa = 0
        Aspa_Flag = False
        hh = 1
        Do While hh > 0
            hh = InStr(hh, txtaux.Text, """", vbBinaryCompare)

            If hh > 0 Then
                If Not Aspa_Flag Then
                    N_Aspa += 1
                    Aspa_Inicio(N_Aspa) = hh
                    Aspa_Flag = True
                Else
                    Aspa_Fim(N_Aspa) = hh
                    Aspa_Flag = False
                End If
                hh += 1
            End If
        Loop
        ASPA = """"
        For i = 1 To Numero_Comandos
            sachar = Nome_Comando(i)
            hhi = 0
            While hhi >= 0
                ' Find ignores case here and returns -1 when no more matches follow, which ends
                ' the loop. Matches inside quotes are blue too, until the next pass colors those
                ' spans.
                hhi = txtalg.Find(sachar, hhi, RichTextBoxFinds.None)
                If hhi >= 0 Then
                    txtalg.SelectionStart = hhi
                    txtalg.SelectionLength = Len(sachar)
                    txtalg.SelectionColor = Color.Blue
                    hhi += 1
                End If
            End While

        Next

        '
        ' encontra as aspas limitando strings e aplica a cor marrom nestes trechos
        '
        For i = 1 To N_Aspa
            hhi = Aspa_Inicio(i)
            tam = Aspa_Fim(i) - Aspa_Inicio(i) + 1
            If tam > 1 Then
                ' InStr positions count from 1 and SelectionStart from 0, hence the minus 1; the
                ' span runs from the opening quote through the closing one.
                txtalg.SelectionStart = hhi - 1
                txtalg.SelectionLength = tam
                txtalg.SelectionColor = Color.Firebrick
            End If
        Next
        '
        ' Marca os comentários com cor verde forte.
        '
        txtalg.SelectionStart = 0
        XPOSI = 1
        FLAG = -1
        While FLAG <> 0
            ' A comment runs from "//" up to the next line feed. In "a // b" followed by a line
            ' feed, "//" is at 3 and the line feed at 7, so 4 characters starting at index 2
            ' become green.
            hhi = InStr(XPOSI, txtalg.Text, "//", vbTextCompare)
            If hhi = 0 Then
                FLAG = 0

            Else
                tam = InStr(hhi + 2, txtalg.Text, vbLf, vbTextCompare)

                ' With no line feed after it, the span length comes from the text length and the
                ' loop stops after this comment.
                If tam = 0 Then
                    tam = Len(txtalg.Text)
                    FLAG = 0
                End If
                txtalg.SelectionStart = hhi - 1
                txtalg.SelectionLength = tam - hhi
                txtalg.SelectionColor = Color.FromArgb(0, 180, 0)
                XPOSI = tam

            End If
        End While
        txtalg.DeselectAll()

        txtalg.Visible = True

        ' XPOSICUR was taken before reindenting, so once spaces are added or removed it points
        ' into the new text.
        txtalg.SelectionStart = XPOSICUR
        txtalg.SelectionLength = 0
        txtalg.Cursor = System.Windows.Forms.Cursors.IBeam
        ' Undo history is cleared, so undo can't step back into formatting changes.
        txtalg.ClearUndo()
        Alterou_Linha = False
        flag_ajustar = False
    End Sub

    ''' <summary>
    ''' Recolors the whole text the way estruturar does, but without reindenting or changing keyword
    ''' spelling; linhastatus calls it when the caret leaves a changed line.
    ''' </summary>
    Private Sub Ajustar_linha()
        txtalg.HideSelection = True
        flag_ajustar = True
        N_Aspa = 0
        Aspa_Flag = False
        Dim hh As Integer = 1
        Do While hh > 0
            hh = InStr(hh, txtalg.Text, """", vbBinaryCompare)

            If hh > 0 Then
                If Not Aspa_Flag Then
                    N_Aspa += 1
                    Aspa_Inicio(N_Aspa) = hh
                    Aspa_Flag = True
                Else
                    Aspa_Fim(N_Aspa) = hh
                    Aspa_Flag = False
                End If
                hh += 1
            End If
        Loop

        ASPA = """"

        Dim tam, hhi, xai As Integer
        hhi = 1
        tam = Len(txtalg.Text)
        If hhi < 1 Then hhi = 1
        ' All text goes back to black before the three coloring passes.
        txtalg.SelectAll()

        txtalg.SelectionColor = Color.Black
        xai = hhi

        For i = 1 To Numero_Comandos
            sachar = Nome_Comando(i)
            hhi = xai
            While hhi < tam And hhi > 0
                ' InStr with vbTextCompare ignores case and counts from 1, so the selection starts
                ' at hhi - 1. Moving on by 3 lets overlapping keywords be found too.
                hhi = InStr(hhi, txtalg.Text, sachar, vbTextCompare)

                If hhi > 0 Then
                    txtalg.SelectionStart = hhi - 1
                    txtalg.SelectionLength = Len(sachar)
                    txtalg.SelectionColor = Color.Blue
                    hhi += 3
                End If
            End While
        Next

        '
        ' encontra as aspas limitando strings e aplica a cor marrom nestes trechos
        '
        For i = 1 To N_Aspa
            hhi = Aspa_Inicio(i)
            tam = Aspa_Fim(i) - Aspa_Inicio(i) + 1
            If tam > 1 Then
                txtalg.SelectionStart = hhi - 1
                txtalg.SelectionLength = tam
                txtalg.SelectionColor = Color.Firebrick
            End If
        Next

        '
        ' Marca os comentários com cor verde forte.
        '
        XPOSI = 1
        FLAG = -1
        While FLAG <> 0
            hhi = InStr(XPOSI, txtalg.Text, "//", vbTextCompare)
            If hhi = 0 Then
                FLAG = 0

            Else
                tam = InStr(hhi + 2, txtalg.Text, vbLf, vbTextCompare)
                If tam = 0 Then
                    tam = Len(txtalg.Text)
                    FLAG = 0
                End If
                txtalg.SelectionStart = hhi - 1
                txtalg.SelectionLength = tam - hhi
                txtalg.SelectionColor = Color.FromArgb(0, 180, 0)
                XPOSI = tam

            End If
        End While
        txtalg.DeselectAll()
        txtalg.Visible = True
        txtalg.SelectionStart = XPOSICUR
        txtalg.SelectionLength = 0
        txtalg.Cursor = System.Windows.Forms.Cursors.IBeam
        txtalg.ClearUndo()
        Alterou_Linha = False
        flag_ajustar = False
    End Sub

    ''' <summary>
    ''' Shows the caret line, counted from 1, in the status bar. When the caret has reached another
    ''' line since the last call and the text was edited, it recolors the text with the editor
    ''' disabled, then restores caret and focus.
    ''' </summary>
    Private Sub linhastatus()
        XPOSICUR = txtalg.SelectionStart
        linhaposi = txtalg.GetLineFromCharIndex(XPOSICUR) + 1
        lblstatus.Text = " Linha: " & Str(linhaposi)
        If Linha_Anterior <> linhaposi Then
            If Alterou_Linha Then
                txtalg.Enabled = False
                Call Ajustar_linha()
                txtalg.SelectionStart = XPOSICUR
                txtalg.SelectionLength = 0
                txtalg.SelectionColor = Color.Black
                txtalg.Enabled = True
                txtalg.Focus()
            End If

            Linha_Anterior = linhaposi
        End If
        ' Cleared even when the line didn't change, so an edit only recolors if another edit
        ' follows it before the line change.
        Alterou_Linha = False
    End Sub

    Private Sub desabilita()
        txtalg.Enabled = False
    End Sub
    Private Sub habilita()
        txtalg.Enabled = True
        txtalg.Focus()
    End Sub



    Private Sub txtalg_MouseUp(sender As Object, e As MouseEventArgs) Handles txtalg.MouseUp
        ' A click can move the caret to another line, so it goes through the same line-change
        ' check as the arrow keys.
        XPOSICUR = txtalg.SelectionStart
        Call linhastatus()
    End Sub

    ''' <summary>
    ''' Closing the window goes through the same save prompt as Sair, then ends the process; a
    ''' cancelled save keeps the window open.
    ''' </summary>
    Private Sub FrmINTERS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Call mnFim_Click(sender, e)
        ' Back here only when the save was cancelled: the window stays open.
        e.Cancel = True
    End Sub

    Private Sub FrmINTERS_Enter(sender As Object, e As EventArgs) Handles MyBase.Enter

    End Sub
End Class
