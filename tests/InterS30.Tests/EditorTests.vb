''' <summary>
''' Tests of the editor form that call its private handlers by reflection and check its text, title,
''' colours and status fields. The editor is one shared instance kept across tests, so a test that
''' changes a setting, such as the indentation margin, restores it before it ends. Handlers that
''' open a modal dialog block until the dialog closes. For that reason Responde is always called
''' first: it starts a timer that keeps polling until the dialog appears, then fills in the dialog
''' and clicks the chosen button. Several Responde calls can wait at once, because each one waits
''' for a different button text.
''' </summary>
Public Class EditorTests

    ''' <summary>
    ''' Answers the next dialog that opens (a file dialog or a message box): types the file name,
    ''' when one is given, and presses the button with that text.
    ''' </summary>
    Private Shared Sub Responde(botao As String, Optional arquivo As String = Nothing)
        ' This is a Windows Forms timer. Its ticks run inside the message loop that the modal
        ' dialog pumps, so it can act while the handler that opened the dialog is still blocked.
        ' It polls every 200 ms.
        Dim relogio As New Timer With {.Interval = 200}
        AddHandler relogio.Tick, Sub()
                                     ' A dialog is matched by the end of its type name and by
                                     ' having a button whose text, once the "&" mnemonic markers
                                     ' are removed, equals botao. A second responder waiting for a
                                     ' different button therefore leaves this dialog alone.
                                     Dim dialogo = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) (f.GetType().Name.EndsWith("DialogForm") OrElse f.GetType().Name.EndsWith("MessageBoxForm")) AndAlso f.Controls.OfType(Of Button)().Any(Function(c) c.Text.Replace("&", "") = botao))
                                     If dialogo Is Nothing Then Exit Sub
                                     ' The timer stops before the click, so a later tick cannot
                                     ' act on another dialog that happens to carry the same
                                     ' button.
                                     relogio.Stop()
                                     ' The file name is typed into the first editable ComboBox,
                                     ' that is, the first one with DropDown style.
                                     If arquivo IsNot Nothing Then dialogo.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = arquivo
                                     ' Clicking the button closes the dialog and lets the blocked
                                     ' handler carry on.
                                     dialogo.Controls.OfType(Of Button)().First(Function(c) c.Text.Replace("&", "") = botao).PerformClick()
                                 End Sub
        relogio.Start()
    End Sub

    <Fact>
    Sub Abrir_indenta_e_colore_o_arquivo()
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "aberto.ALG3")
        IO.File.WriteAllText(arquivo, "rotina" & vbLf & "se a > 1 entao" & vbLf & "escreva 1, 1, ""x"" // fim" & vbLf & "fimse" & vbLf & "fimrotina")
        Responde("Open", arquivo)
        Evento(Editor(), "mnAbrir_Click")
        ' Opening rewrites the text. Keywords become capitalised and each nesting level adds 3
        ' spaces. Strings and the "//" comment keep their case, and a final line feed is added.
        Assert.Equal("Rotina" & vbLf & "   Se a > 1 Entao" & vbLf & "      Escreva 1, 1, ""x"" // fim" & vbLf & "   FimSe" & vbLf & "FimRotina" & vbLf, Editor().txtalg.Text)
        ' After Open the title shows only the file name, not its folder.
        Assert.Equal("Inter-S Versão 3.0 (aberto.ALG3)", Editor().Text)
        Assert.Equal(Color.Blue, Cor(0))
        Assert.Equal(Color.Firebrick, Cor(Editor().txtalg.Text.IndexOf("""x""")))
        ' The offset of 3 lands inside the "// fim" comment, which must be green (0, 180, 0).
        Assert.Equal(Color.FromArgb(0, 180, 0), Cor(Editor().txtalg.Text.IndexOf("// fim") + 3))
        ' ToArgb compares only the colour channels, so it does not matter whether the returned
        ' Color is a named one.
        Assert.Equal(Color.Black.ToArgb(), Cor(Editor().txtalg.Text.IndexOf("a > 1")).ToArgb())
    End Sub

    ''' <summary>
    ''' Cor reads a colour by selecting the single character at posicao. As a side effect this moves
    ''' the editor's selection.
    ''' </summary>
    Private Shared Function Cor(posicao As Integer) As Color
        Editor().txtalg.Select(posicao, 1)
        Return Editor().txtalg.SelectionColor
    End Function

    <Fact>
    Sub Salvar_indenta_e_grava_sobre_o_arquivo_aberto_na_sua_pasta()
        Dim arquivo = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "outra")).FullName, "salvo.ALG3")
        IO.File.WriteAllText(arquivo, "Rotina" & vbLf & "FimRotina")
        Responde("Open", arquivo)
        Evento(Editor(), "mnAbrir_Click")
        Editor().txtalg.Text = "rotina" & vbLf & "limpa" & vbLf & "fimrotina"
        ' The flag is cleared so that the later check can only pass through this save.
        salvou = False
        ' Two responders wait at once: "Save" answers the save dialog and "OK" answers the message
        ' box that follows it.
        Responde("Save")
        Responde("OK")
        Evento(Editor(), "mnSalvar_Click")
        ' The edited lowercase text is saved capitalised and indented with the default 3 spaces
        ' per level, and it is read back with the system's default encoding.
        Assert.Equal("Rotina" & vbLf & "   Limpa" & vbLf & "FimRotina" & vbLf, IO.File.ReadAllText(arquivo, Text.Encoding.Default))
        Assert.True(salvou)
        ' After Save the title carries the full path, unlike the file name alone shown after Open.
        Assert.Equal("Inter-S Versão 3.0 (" & arquivo & ")", Editor().Text)
    End Sub

    <Fact>
    Sub Novo_pergunta_se_salva_e_limpa_o_editor()
        Editor().txtalg.Text = "Rotina"
        salvou = False
        ' "No" declines saving the current text before the editor is emptied.
        Responde("No")
        Evento(Editor(), "btnnovo_Click")
        Assert.Equal("", Editor().txtalg.Text)
        Assert.Equal("Inter-S Versão 3.0 (SemNome.ALG)", Editor().Text)
        Assert.True(salvou)
    End Sub

    <Fact>
    Sub Recuo_escolhido_vale_na_proxima_indentacao()
        Editor().txtalg.Text = "Rotina" & vbLf & "Para I = 1 Ate 2 Faca" & vbLf & "Limpa" & vbLf & "FimPara" & vbLf & "FimRotina"
        ' Margin 2 makes each nesting level 2 spaces, so Limpa, nested twice, gets 4.
        Evento(Editor(), "mnMargem2_Click")
        Evento(Editor(), "btnestruturar_Click")
        Assert.Equal("Rotina" & vbLf & "  Para I = 1 Ate 2 Faca" & vbLf & "    Limpa" & vbLf & "  FimPara" & vbLf & "FimRotina" & vbLf, Editor().txtalg.Text)
        ' The default margin of 3 is restored because later tests use the same editor.
        Evento(Editor(), "mnMargem3_Click")
    End Sub

    <Fact>
    Sub Localizar_avanca_pelas_ocorrencias_e_substituir_troca_a_encontrada()
        Editor().txtalg.Text = "Rotina" & vbLf & "Limpa" & vbLf & "Limpa" & vbLf & "FimRotina"
        Evento(Editor(), "mnLocalizar_Click")
        Assert.True(Editor().grbloca.Visible)
        Editor().txtloca.Text = "Limpa"
        Evento(Editor(), "btnlocaprox_Click")
        ' "Rotina" plus its line feed is 7 characters, so the first "Limpa" starts at 7.
        Assert.Equal(7, Editor().txtalg.SelectionStart)
        Evento(Editor(), "btnlocaprox_Click")
        ' The second search starts after the first match and finds the next "Limpa" at 7 + 5 + 1 =
        ' 13.
        Assert.Equal(13, Editor().txtalg.SelectionStart)
        Editor().txtsub.Text = "Pausa"
        ' Replace swaps only the occurrence just found, the second one.
        Evento(Editor(), "btnsubst_Click")
        Assert.Equal("Rotina" & vbLf & "Limpa" & vbLf & "Pausa" & vbLf & "FimRotina", Editor().txtalg.Text)
        Evento(Editor(), "btnlocaprox_Click")
        ' The search resumes after "Pausa", where no "Limpa" is left.
        Assert.Equal("Nenhuma ocorrência encontrada abaixo deste ponto", Editor().lblmsgloca.Text)
        Evento(Editor(), "Button1_Click")
    End Sub

    <Fact>
    Sub Linha_do_cursor_e_cor_ao_sair_da_linha_editada()
        Editor().txtalg.Text = "Rotina" & vbLf & "limpa" & vbLf & "FimRotina"
        Editor().txtalg.SelectionStart = 8
        Chama(Editor(), "txtalg_MouseUp", Editor(), New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.Equal(" Linha:  2", Editor().lblstatus.Text)
        Editor().txtalg.SelectionStart = 2
        Chama(Editor(), "txtalg_KeyUp", Editor(), New KeyEventArgs(Keys.Up))
        Assert.Equal(" Linha:  1", Editor().lblstatus.Text)
        Assert.Equal(Color.Blue, Cor(8))
    End Sub

    <Fact>
    Sub Fonte_escolhida_vai_para_o_editor()
        Responde("OK")
        Evento(Editor(), "mnFonte_Click")
        Editor().txtalg.SelectAll()
        Assert.Equal(Editor().FontDialog1.Font.Name, Editor().txtalg.SelectionFont.Name)
        ' TamanhoFonte keeps the chosen size as a whole number, hence the CInt.
        Assert.Equal(CInt(Editor().FontDialog1.Font.Size), TamanhoFonte)
    End Sub

    <Fact>
    Sub Porta_serial_e_taxa_escolhidas()
        Editor().cmbporta.Text = "/dev/ttyS0"
        Editor().cmbbaud.Text = "9600"
        ' Setting the combo boxes' text is enough to update the port name and the rate. The rate
        ' is compared as a Single.
        Assert.Equal("/dev/ttyS0", NomePortaSerial)
        Assert.Equal(9600.0F, BaudPortaSerial)
        Evento(Editor(), "ToolStripButton1_Click")
        ' ToolStripButton1 clears the chosen port and refills the list with the ports
        ' SerialPort.GetPortNames reports.
        Assert.Equal("", NomePortaSerial)
        Assert.Equal(IO.Ports.SerialPort.GetPortNames().Length, Editor().cmbporta.Items.Count)
    End Sub

    <Fact>
    Sub Mouse_na_tela_de_execucao()
        Executa("Rotina" & vbLf & "Declare Arranjo V[2] Numerico" & vbLf & "Pausa" & vbLf & "V[2] = Yclick" & vbLf & "FimRotina")
        Dim tela = Programa.Tela()
        ' The pointer is placed at the middle of the picture, which must read as coordinate (0, 0)
        ' at scale 1:1.
        Chama(tela, "pctTela_MouseMove", tela, New MouseEventArgs(MouseButtons.None, 0, CInt(tela.pctTela.Width / 2), CInt(tela.pctTela.Height / 2), 0))
        Assert.Equal("Escala da grade: 1:1   |   Coordenada: (0 , 0)", tela.lblcoordenada.Text)
        ' A click at the horizontal middle near the top edge gives X 0. At that point nothing has
        ' been drawn yet, so the colour reads white.
        Chama(tela, "pctTela_MouseDown", tela, New MouseEventArgs(MouseButtons.Left, 1, CInt(tela.pctTela.Width / 2), 10, 0))
        Assert.StartsWith("Ponto clicado: 0 , ", tela.lblclicado.Text)
        Assert.EndsWith("| Cor: branco", tela.lblclicado.Text)
        Assert.Equal(0, Xclicado)
        ' A key without Enter ends Pausa, so the next line stores Yclick in V[2].
        Digita("x", False)
        ' A click near the top gives a positive Y, so Y grows upward from the centre.
        Assert.True(Yclicado > 0)
        ' V is the first array declared, so its elements sit in row 1 of VALOR_ARRANJO_NUM, and
        ' V[2] is at (1, 2).
        Assert.Equal(Yclicado, CType(Campo(tela, "VALOR_ARRANJO_NUM"), Object(,))(1, 2))
        ' A right click turns the grid on, both as the check box and as the grid picture.
        Chama(tela, "pctTela_MouseDown", tela, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Assert.True(tela.chkgrade.Checked)
        Assert.True(tela.pctgrade.Visible)
        tela.chkgrade.Checked = False
        Assert.False(tela.pctgrade.Visible)
    End Sub
End Class
