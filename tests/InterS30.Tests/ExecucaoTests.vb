Public Class ExecucaoTests

    <Fact>
    Sub Soma_escreve_o_texto_e_o_numero_e_termina()
        Executa("Rotina" & vbLf & "Declare A, B Numerico" & vbLf & "A = 2" & vbLf & "B = A * 3 + 1" & vbLf & "Escreva 1, 1, ""Soma: "", A + B" & vbLf & "FimRotina")
        Assert.Equal("", Erro())
        Assert.Equal(7D, Variavel("B"))
        Assert.True(Escrito(1, 1))
        Assert.True(Escrito(1, 7))
        Assert.Equal(8.0F, Campo(Tela(), "COLUNATUAL"))
        Assert.True(Terminou())
    End Sub

    <Fact>
    Sub Variavel_nao_declarada_e_erro_32_na_sua_linha()
        Executa("Rotina" & vbLf & "Declare A Numerico" & vbLf & "X = 1" & vbLf & "FimRotina")
        Assert.Equal("3|Variável não declarada: X|X = 1", Erro())
    End Sub
End Class
