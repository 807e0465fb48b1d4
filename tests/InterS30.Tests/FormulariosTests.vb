''' <summary>
''' Tests of the editor's menu entries that open auxiliary forms: the colour table, About, the board
''' panel and printing. Each test calls the menu handler by reflection, reads the form's controls
''' through My.Forms and closes the form so the next test gets a fresh one. The printing test goes
''' through to the system printer and counts the pages of the PDF that appears in the PDF folder of
''' the user's home.
''' </summary>
Public Class FormulariosTests

    <Fact>
    Sub Tabela_de_cores_mostra_cada_nome_na_sua_cor()
        Evento(Editor(), "mnCores_Click")
        Dim tabela = Inter_S_3_0.My.MyProject.Forms.frmcores
        Assert.True(tabela.Visible)
        Dim rotulos = tabela.Controls.OfType(Of Label)().ToList()
        Dim azul = rotulos.First(Function(r) r.Text = "AZUL")
        Assert.Equal(Color.Blue, azul.ForeColor)
        ' Sixteen of the table's labels have no text.
        Assert.Equal(16, rotulos.Where(Function(r) r.Text = "").Count())
        tabela.Close()
    End Sub

    <Fact>
    Sub Sobre_mostra_nome_e_versao_e_fecha_no_ok()
        Evento(Editor(), "mnSobre_Click")
        Dim sobre = Inter_S_3_0.My.MyProject.Forms.frmsobre
        Assert.Contains(sobre.Controls.OfType(Of Label)(), Function(r) r.Text = "Inter-S Versão 3.0")
        Evento(sobre, "btnok_Click")
        ' OK on About must dispose the form, not just hide it.
        Assert.True(sobre.IsDisposed)
    End Sub

    <Fact>
    Sub Plataforma_abre_o_painel_da_placa()
        Evento(Editor(), "mnPIE_Click")
        Assert.True(Inter_S_3_0.My.MyProject.Forms.FrmPlaca.Visible)
        Inter_S_3_0.My.MyProject.Forms.FrmPlaca.Close()
    End Sub

    <Fact>
    Sub Imprimir_manda_o_algoritmo_para_a_impressora()
        Dim pasta = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' The files already in the folder are counted, so only a new PDF counts as the result.
        Dim antes = If(IO.Directory.Exists(pasta), IO.Directory.GetFiles(pasta).Length, 0)
        ' 150 lines of text must fill exactly 3 printed pages.
        Editor().txtalg.Text = String.Join(vbLf, Enumerable.Range(1, 150).Select(Function(n) "Escreva " & n & ", 1, ""linha"""))
        Evento(Editor(), "mnImprimir_Click")
        Dim impressao = Inter_S_3_0.My.MyProject.Forms.frmImprimir
        ' The preview must show the same document that will be printed.
        Assert.Same(impressao.Documento, impressao.Previa.Document)
        impressao.Previa.Refresh()
        Evento(impressao, "btnimprimir_Click")
        Dim limite = Now.AddSeconds(30)
        ' The folder is polled every half second for up to 30 seconds until a new file appears.
        While Now < limite AndAlso (Not IO.Directory.Exists(pasta) OrElse IO.Directory.GetFiles(pasta).Length = antes)
            Threading.Thread.Sleep(500)
        End While
        Assert.True(IO.Directory.GetFiles(pasta).Length > antes, "nenhum PDF em " & pasta)
        ' The extra second gives the printer time to finish writing the file before it is read.
        Threading.Thread.Sleep(1000)
        Dim pdf = IO.Directory.GetFiles(pasta).OrderBy(Function(f) IO.File.GetLastWriteTime(f)).Last()
        ' The \b stops "/Type /Pages" from matching, so only page objects are counted.
        Assert.Equal(3, Text.RegularExpressions.Regex.Matches(IO.File.ReadAllText(pdf), "/Type\s*/Page\b").Count)
    End Sub
End Class
