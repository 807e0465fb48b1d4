''' <summary>
''' The program as a user starts and leaves it: its own process, a file as its argument, and clicks
''' under X (xdotool), since leaving ends the whole process.
''' </summary>
Public Class ProgramaTests

    ''' <summary>
    ''' xdotool runs under timeout with 20 seconds, so a "search --sync" whose window never appears
    ''' still ends. The trimmed output holds one window id per line, hence the callers' Split and
    ''' First.
    ''' </summary>
    Private Shared Function Xdotool(argumentos As String) As String
        Dim processo = Process.Start(New ProcessStartInfo("timeout", "20 xdotool " & argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim saida = processo.StandardOutput.ReadToEnd()
        processo.WaitForExit()
        Return saida.Trim()
    End Function

    Private Shared Function Inicia(arquivo As String) As Process
        Dim exe = GetType(FrmINTERS).Assembly.Location
        ' The program is started under mono in its own process, with the file as its only
        ' argument. Both paths are quoted so that spaces survive.
        Return Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & arquivo & """") With {.UseShellExecute = False})
    End Function

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Sub Inicia_com_o_arquivo_e_sai_pelo_menu(alterado As Boolean)
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "inicial.ALG3")
        IO.File.WriteAllText(arquivo, "Rotina" & vbLf & "FimRotina" & vbLf)
        Dim programa = Inicia(arquivo)
        Try
            ' Waiting for a title that carries the file name proves the program loaded the
            ' argument.
            Dim janela = Xdotool("search --sync --name ""Inter-S Vers.* \(inicial.ALG3\)""").Split(CChar(vbLf)).First()
            Assert.NotEqual("", janela)
            If alterado Then
                ' A click in the text area followed by typing "x" marks the text as changed.
                Xdotool("mousemove --window " & janela & " 300 200 click 1 type x")
            End If
            ' Mono's menu takes the click only once the pointer has entered the item.
            Xdotool("mousemove --window " & janela & " 348 14 sleep 0.5 click 1")
            If alterado Then
                Dim pergunta = Xdotool("search --sync --name ""Salvar arquivo""").Split(CChar(vbLf)).First()
                ' Tab then Return presses the question's second button. The file staying unchanged
                ' shows that nothing was saved.
                Xdotool("key --window " & pergunta & " Tab Return")
            End If
            ' In both cases, changed or not, the whole process must end within 20 seconds.
            Assert.True(programa.WaitForExit(20000))
            Assert.Equal("Rotina" & vbLf & "FimRotina" & vbLf, IO.File.ReadAllText(arquivo))
        Finally
            ' The process is killed if still running, so a failed test leaves no program open.
            If Not programa.HasExited Then programa.Kill()
        End Try
    End Sub

    <Fact>
    Sub Sair_e_desistir_de_salvar_deixa_o_programa_aberto()
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "desiste.ALG3")
        IO.File.WriteAllText(arquivo, "Rotina" & vbLf & "FimRotina" & vbLf)
        Dim programa = Inicia(arquivo)
        Try
            Dim janela = Xdotool("search --sync --name ""Inter-S Vers.* \(desiste.ALG3\)""").Split(CChar(vbLf)).First()
            ' Arquivo > Sair, Yes to saving, then Cancel in the save dialog.
            Xdotool("mousemove --window " & janela & " 300 200 click 1 type x")
            Xdotool("mousemove --window " & janela & " 50 14 sleep 0.5 click 1 sleep 0.5 mousemove --window " & janela & " 67 141 sleep 0.5 click 1")
            ' Return presses the default button of the "Salvar arquivo" question, which is Yes.
            Xdotool("key --window " & Xdotool("search --sync --name ""^Salvar arquivo$""").Split(CChar(vbLf)).First() & " Return")
            ' The save dialog is the window whose title ends in "ALG3". Escape cancels it.
            Xdotool("key --window " & Xdotool("search --sync --name ""ALG3$""").Split(CChar(vbLf)).First() & " Escape")
            ' Cancelling the save must abort leaving the program, so the process is still running
            ' after 3 seconds and the file is untouched.
            Assert.False(programa.WaitForExit(3000))
            Assert.Equal("Rotina" & vbLf & "FimRotina" & vbLf, IO.File.ReadAllText(arquivo))
        Finally
            If Not programa.HasExited Then programa.Kill()
        End Try
    End Sub
End Class
