Imports System.Reflection

Public Class AjudaTests

    <Fact>
    Sub Cada_topico_da_ajuda_poe_o_cursor_no_seu_titulo()
        Evento(Editor(), "btnajuda_Click")
        Dim ajuda = Inter_S_3_0.My.MyProject.Forms.frmajuda
        Assert.True(ajuda.Visible)
        Dim topicos As New HashSet(Of String)
        ' Each private instance handler whose name ends in "_Click" is taken as one help topic and
        ' invoked with the help form as sender.
        For Each metodo In GetType(frmajuda).GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(m) m.Name.EndsWith("_Click"))
            metodo.Invoke(ajuda, {ajuda, EventArgs.Empty})
            Dim busca As String = Campo(ajuda, "busca")
            ' After a topic's click, the text in the busca field must start exactly at the cursor
            ' in the instructions box.
            Assert.Equal(busca, ajuda.rtbinstr.Text.Substring(ajuda.rtbinstr.SelectionStart, busca.Length))
            topicos.Add(busca)
        Next
        ' Distinct busca values are counted, so two handlers sharing a title count once.
        Assert.Equal(62, topicos.Count)
        ajuda.rtbinstr.Text = "INTER-S - Interpretador" & vbLf & "Arquivo/Abrir"
        Evento(ajuda, "AbrirToolStripMenuItem_Click")
        ' "INTER-S - Interpretador" has 23 characters and the line feed adds one, so the title
        ' "Arquivo/Abrir" starts at 24.
        Assert.Equal(24, ajuda.rtbinstr.SelectionStart)
        ajuda.Close()
        Assert.False(ajuda.Visible)
        ' After Close, My.Forms hands out a fresh help form, which the button must show again.
        Evento(Editor(), "btnajuda_Click")
        Assert.True(Inter_S_3_0.My.MyProject.Forms.frmajuda.Visible)
        Inter_S_3_0.My.MyProject.Forms.frmajuda.Close()
    End Sub
End Class
