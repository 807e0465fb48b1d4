Public Class ExecucaoTests

    Private Shared Function Algoritmo(ParamArray linhas() As String) As String
        ' No line feed follows "FimRotina".
        Return "Rotina" & vbLf & String.Join(vbLf, linhas) & vbLf & "FimRotina"
    End Function

    <Fact>
    Sub Soma_escreve_o_texto_e_o_numero_termina_e_fecha_no_ok()
        Dim tela = Executa(Algoritmo("Declare A, B Numerico", "A = 2", "B = A * 3 + 1", "Escreva 1, 1, ""Soma: "", A + B",
                                     "Escreva 2, 1, ""V["", A, ""] ("", B, "")"""))
        Assert.Equal("", Erro())
        ' B = 2 * 3 + 1 = 7.
        Assert.Equal(7D, Variavel("B"))
        Assert.True(Escrito(1, 1))
        ' "Soma: " fills columns 1 to 6, so the sum 9 is drawn from column 7.
        Assert.True(Escrito(1, 7))
        ' The second line writes "V[", "2", "] (", "7" and ")", which is 8 characters starting at
        ' column 1, so the next column is 9.
        Assert.Equal(9.0F, Campo(tela, "COLUNATUAL"))
        Assert.True(Terminou())
        Evento(tela, "cmdok_Click")
        Assert.False(tela.Visible)
        Evento(Editor(), "mnExecutar_Click")
        ' Choosing Executar again after OK hid the run window yields a new window instance, still
        ' showing its start prompt.
        Assert.NotSame(tela, Programa.Tela())
        Assert.True(Programa.Tela().Label1.Visible)
        Programa.Tela().Close()
    End Sub

    <Fact>
    Sub Arranjo_guarda_e_escreve_seus_elementos()
        Executa(Algoritmo("Declare Arranjo V[3] Numerico", "Declare I Numerico", "I = 2", "V[I] = 5", "V[3] = V[2] * 2", "Escreva 1, 1, V[3]"))
        Assert.Equal("", Erro())
        ' V[2] is set to 5 through the index I, so V[3] = 5 * 2 = 10.
        Assert.Equal(10D, CType(Campo(Tela(), "VALOR_ARRANJO_NUM"), Object(,))(1, 3))
        ' "10" takes columns 1 and 2, which leaves the current column at 3.
        Assert.Equal(3.0F, Campo(Tela(), "COLUNATUAL"))
    End Sub

    <Fact>
    Sub Cores_do_texto_e_do_fundo()
        Executa(Algoritmo("CorFundo Azul", "Limpa", "CoresTexto Amarelo, Vermelho", "Escreva 1, 1, ""x""", "Cortexto Verde"))
        Dim imagem As Bitmap = Tela().pctTela.Image
        ' The middle of the 800 by 600 area shows the blue background that Limpa painted.
        Assert.Equal(Color.Blue.ToArgb(), imagem.GetPixel(400, 300).ToArgb())
        ' The pixel (12, 18) lies in text cell row 1, column 1, which spans x 10 to 19 and y 17 to
        ' 33; it must be red, the second colour given to CoresTexto.
        Assert.Equal(Color.Red.ToArgb(), imagem.GetPixel(12, 18).ToArgb())
        Assert.Equal(2, Campo(Tela(), "COR_DEFINIDA"))
    End Sub

    <Fact>
    Sub Interrompa_encerra_e_ative_liga_as_leituras()
        Executa(Algoritmo("Declare X Numerico", "Ative Digitais", "Ative Analogicas", "Desative Analogicas", "Interrompa", "X = 1"))
        Assert.True(Terminou())
        ' Interrompa ends the run before "X = 1", so X keeps its initial 0.
        Assert.Equal(0, Variavel("X"))
        Assert.True(Tela().Timer_Digital.Enabled)
        ' "Desative Analogicas" undoes the earlier Ative, while the digital readings stay on.
        Assert.False(Tela().Timer_analog.Enabled)
    End Sub

    <Fact>
    Sub Receba_le_um_nome_e_dois_numeros_e_escreve_a_soma()
        Executa(Algoritmo("Declare A, B, S Numerico", "Declare NOME Caractere", "Limpa", "Escreva 1, 1, ""Seu nome: """, "Receba NOME",
                          "Receba A", "Receba B", "S = A + B", "...Escreva NOME, "" soma "", S"))
        Digita("Ana")
        ' Each Receba waits for Enter, so after the name the run is still waiting for A.
        Assert.False(Terminou())
        Digita("7")
        Digita("5")
        Assert.Equal("Ana", Variavel("NOME"))
        ' S = 7 + 5 = 12.
        Assert.Equal(12D, Variavel("S"))
        Assert.True(Terminou())
        ' "Seu nome: " takes 10 columns, so something must be drawn in column 11 right after it.
        Assert.True(Escrito(1, 11))
    End Sub

    <Fact>
    Sub Se_segue_o_ramo_verdadeiro_ou_o_senao()
        Executa(Algoritmo("Declare X, R, Q, T Numerico", "X = 1",
                          "Se X = 1 Entao", "R = 1", "Senao", "R = 2", "FimSe",
                          "Se X > 5 Entao", "Q = 1", "Senao", "Q = 2", "FimSe",
                          "Se X > 5 Entao", "T = 1", "FimSe"))
        Assert.Equal(1D, Variavel("R"))
        Assert.Equal(2D, Variavel("Q"))
        ' The one-branch Se with a false condition skips "T = 1", so T keeps its initial 0.
        Assert.Equal(0, Variavel("T"))
    End Sub

    <Fact>
    Sub Enquanto_repita_e_para_contam_de_1_a_5()
        Executa(Algoritmo("Declare I, EN, R, P, D Numerico", "Declare ORDEM Caractere",
                          "I = 1", "Enquanto I <= 5 Faca", "EN = EN + I", "I = I + 1", "FimEnquanto",
                          "I = 0", "Repita", "I = I + 1", "R = R + I", "AteQue I = 5",
                          "Para I = 1 Ate 5 Faca", "P = P + I", "FimPara",
                          "Para I = 5 Ate 1 Passo -1 Faca", "D = D * 10 + I", "FimPara"))
        Assert.Equal("", Erro())
        ' Enquanto, Repita and the first Para each add 1 to 5, which is 15. Repita runs its body
        ' before it tests AteQue.
        Assert.Equal(15D, Variavel("EN"))
        Assert.Equal(15D, Variavel("R"))
        Assert.Equal(15D, Variavel("P"))
        ' The step -1 gives I = 5, 4, 3, 2, 1 in turn. D then grows 5, 54, 543, 5432, 54321.
        Assert.Equal(54321D, Variavel("D"))
    End Sub

    <Fact>
    Sub Caso_escolhe_o_seja_ou_o_casonao()
        Executa(Algoritmo("Declare N, R Numerico", "Declare C, S Caractere", "N = 2", "C = ""z""",
                          "Caso N", "Seja 1 Faca R = 10", "Seja 2 Faca R = 20", "CasoNao R = 30", "FimCaso",
                          "Caso C", "Seja ""a"" Faca S = ""A""", "CasoNao S = ""outro""", "FimCaso"))
        Assert.Equal(20D, Variavel("R"))
        ' "z" matches no Seja, so the CasoNao branch gives "outro".
        Assert.Equal("outro", Variavel("S"))
    End Sub

    <Fact>
    Sub Vapara_volta_ao_rotulo_ate_o_se_sair()
        Executa(Algoritmo("Declare I Numerico", "INICIO: // de novo", "I = I + 1", "Se I < 3 Entao", "VaPara INICIO", "FimSe"))
        ' Each VaPara is carried out on a Timer_vapara tick, so the ticks are fired by hand until
        ' the timer stops.
        While Tela().Timer_vapara.Enabled
            Evento(Tela(), "Timer_vapara_Tick")
        End While
        Assert.Equal(3D, Variavel("I"))
        Assert.True(Terminou())
    End Sub

    <Fact>
    Sub Subrotina_chamada_duas_vezes()
        Executa("SubRotina DOBRA" & vbLf & "X = X * 2" & vbLf & "FimSubRotina" & vbLf &
                Algoritmo("Declare X Numerico", "X = 3", "Processe DOBRA", "Processe DOBRA"))
        ' The subroutine is declared before Rotina and doubles X twice: 3, 6, 12.
        Assert.Equal(12D, Variavel("X"))
        Assert.True(Terminou())
    End Sub

    <Fact>
    Sub Chame_roda_outro_algoritmo()
        Dim arquivo = IO.Path.Combine(IO.Path.GetTempPath(), "segundo.ALG3")
        IO.File.WriteAllText(arquivo, Algoritmo("Declare Y Numerico", "Y = 42"))
        Executa(Algoritmo("Declare X Numerico", "Chame " & arquivo, "X = 1"))
        Assert.Equal(42D, Variavel("Y"))
        ' After Chame the run window holds the called algorithm's variables. X is then found in
        ' neither name table, so Variavel gives Nothing, and "X = 1" never runs.
        Assert.Null(Variavel("X"))
        Assert.True(Terminou())
    End Sub

    <Fact>
    Sub Pausa_e_ftecla_esperam_por_teclas()
        Executa(Algoritmo("Declare K Numerico", "Declare C Caractere", "Pausa", "K = Ftecla", "C = Ftecla"))
        Assert.False(Terminou())
        ' "x" ends Pausa. "A" then stays pending for the first Ftecla.
        Digita("x", False)
        Digita("A", False)
        Evento(Tela(), "Timer1_Tick")
        ' Ftecla into a numeric variable gives the key's code, 65 for "A".
        Assert.Equal(65, Variavel("K"))
        Evento(Tela(), "Timer1_Tick")
        ' With no key pending, Ftecla into a text variable gives "".
        Assert.Equal("", Variavel("C"))
        Assert.True(Terminou())
    End Sub

    <Fact>
    Sub Moldura_circulo_e_texto_grafico_desenham()
        Executa(Algoritmo("CorFundo Branco", "Limpa", "Moldura 2, 2, 4, 10, Azul", "CorPonto Vermelho", "Circulo 0, 0, 2",
                          "Graf_Posicione 5, 5", "Graf_Escreva ""G"""))
        Assert.Equal("", Erro())
        Dim imagem As Bitmap = Tela().pctTela.Image
        ' Pixel (50, 50) lies inside the blue frame.
        Assert.Equal(Color.Blue.ToArgb(), imagem.GetPixel(50, 50).ToArgb())
        ' (XMAX - XCENTRO) / Xescala is the number of pixels per grid unit. Moving 2 units right
        ' of the centre reaches the circle's right edge.
        Dim x = CInt(Campo(Tela(), "XCENTRO") + 2 * (Campo(Tela(), "XMAX") - Campo(Tela(), "XCENTRO")) / Campo(Tela(), "Xescala"))
        Dim ponto = imagem.GetPixel(x, CInt(Campo(Tela(), "YCENTRO")))
        ' Smoothing blends the edge, so the check only asks for a strong red and a low green.
        Assert.True(ponto.R > 200 And ponto.G < 180, ponto.ToString())
        Assert.Equal(5, Campo(Tela(), "Graf_X"))
    End Sub

    <Fact>
    Sub Retangulo_do_canto_de_baixo_e_figuras_com_variaveis()
        Executa(Algoritmo("Declare LADO, RAIO Numerico", "Declare C Caractere", "LADO = 8", "RAIO = 1", "CorFundo Branco", "Limpa",
                          "Retangulo -2, -1, 2, 1, Azul", "Retangulo 5, 0, LADO, 1", "Elipse -6, 0, RAIO, 1", "C = Cor_XY 0, 0"))
        Assert.Equal("", Erro())
        ' The point (0, 0) lies inside the blue rectangle from (-2, -1) to (2, 1).
        Assert.Equal("azul", Variavel("C"))
    End Sub

    <Fact>
    Sub Cor_xy_de_um_ponto_sem_cor_nomeada_e_vazia()
        Executa(Algoritmo("Declare R Numerico", "Declare C, D Caractere", "CorFundo Branco", "Limpa", "Receba R",
                          "Circulo 0, 0, R, Vermelho", "C = Cor_XY 0, 0", "D = Cor_XY 2, 0"))
        ' A radius whose smoothed edge crosses the middle of the pixel at x = 2: that pixel has a
        ' colour with no name.
        Dim centro As Single = Campo(Tela(), "XCENTRO")
        ' unidade is the number of pixels per grid unit.
        Dim unidade As Single = (Campo(Tela(), "XMAX") - centro) / Campo(Tela(), "Xescala")
        ' Assigning the Single to an Integer rounds it, giving the pixel column of x = 2.
        Dim pixel As Integer = centro + 2 * unidade
        ' This radius puts the circle's edge through the middle of that pixel column. Str writes a
        ' point as the decimal separator and a leading space for positive numbers, which Trim
        ' removes.
        Digita(Trim(Str((pixel + 0.5 - centro) / unidade)))
        Assert.Equal("", Erro())
        Assert.Equal("vermelho", Variavel("C"))
        ' At x = 2 the pixel is a blend of red and white, a colour with no name, so Cor_XY gives
        ' "".
        Assert.Equal("", Variavel("D"))
    End Sub

    <Fact>
    Sub Texto_entre_aspas_com_sinais_e_atribuido()
        Executa(Algoritmo("Declare T Caractere", "T = ""a-b (c)"""))
        Assert.Equal("", Erro())
        ' The minus sign and the parentheses inside the quotes are kept as text and not evaluated.
        Assert.Equal("a-b (c)", Variavel("T"))
    End Sub

    <Fact>
    Sub Mostra_placa_e_liga_saida_acendem_o_led()
        Executa(Algoritmo("Mostra_Placa", "Liga_Saida 3", "Liga_Saida 5", "Desliga_Saida 5"))
        Assert.True(Inter_S_3_0.My.MyProject.Forms.FrmPlaca.Visible)
        Assert.True(Inter_S_3_0.My.MyProject.Forms.FrmPlaca.pctled3.Visible)
        ' Liga_Saida 5 followed by Desliga_Saida 5 leaves LED 5 hidden.
        Assert.False(Inter_S_3_0.My.MyProject.Forms.FrmPlaca.pctled5.Visible)
        Evento(Tela(), "cmdok_Click")
    End Sub

    ''' <summary>Each error that a statement checks, shown on its own line in the editor's error panel.</summary>
    <Theory>
    <InlineData("Declare A Numerico|Escreva 1, 1, A|B = 1", 4, 32)>
    <InlineData("Declare A Numerico|Facalgo", 3, 26)>
    <InlineData("Se = 5 Entao|FimSe", 2, 16)>
    <InlineData("Declare A Numerico|Se A = 1 E = 2 Entao|FimSe", 3, 16)>
    <InlineData("Declare", 2, 5)>
    <InlineData("Declare A Inteiro", 2, 6)>
    <InlineData("Declare Numerico", 2, 7)>
    <InlineData("Declare A,,B Numerico", 2, 9)>
    <InlineData("Declare A Numerico|Declare A Caractere", 3, 8)>
    <InlineData("CorTexto Marrom", 2, 22)>
    <InlineData("Escreva 1", 2, 23)>
    <InlineData("Posicione 3", 2, 23)>
    <InlineData("Moldura 1, 2, 3", 2, 25)>
    <InlineData("Declare I Numerico|Enquanto I < 3|FimEnquanto", 3, 36)>
    <InlineData("Declare I Numerico|Para I = 1 Faca|FimPara", 3, 44)>
    <InlineData("Declare A Numerico|Caso A|Caso A|FimCaso|FimCaso", 4, 47)>
    <InlineData("Seja 1 Faca Limpa", 2, 48)>
    <InlineData("Declare A Numerico|Caso A|Seja 1 Limpa|FimCaso", 4, 49)>
    <InlineData("Declare A Numerico|Caso A", 3, 50)>
    <InlineData("FimEnquanto", 2, 38)>
    <InlineData("AteQue 1 = 1", 2, 41)>
    <InlineData("FimPara", 2, 45)>
    <InlineData("VaPara FORA", 2, 21)>
    <InlineData("Processe NADA", 2, 64)>
    <InlineData("FimSubRotina", 2, 67)>
    <InlineData("Processe S|FimRotina|SubRotina S|Processe S|FimSubRotina|Rotina", 5, 65)>
    <InlineData("Chame /nao/existe.ALG3", 2, 70)>
    <InlineData("Graf_Posicione 1", 2, 75)>
    <InlineData("Abra_Serial", 2, 79)>
    Sub Erro_na_sua_linha(corpo As String, linha As Integer, codigo As Integer)
        Dim tela = Executa(Algoritmo(corpo.Split("|"c)))
        ' When an error is found the run window is not left visible.
        Assert.False(tela.Visible)
        Assert.StartsWith(linha & "|", Erro())
        ' Erro gives "linha|mensagem|comando". The message is compared only up to its first colon.
        Assert.Equal(Mensagem(codigo), Erro().Split("|"c)(1).Split(":"c)(0))
    End Sub

    <Fact>
    Sub Sessenta_variaveis_numericas_passam_do_limite()
        ' Sixty names V1 to V60 in a single Declare must exceed the limit on numeric variables.
        Executa(Algoritmo("Declare " & String.Join(",", Enumerable.Range(1, 60).Select(Function(n) "V" & n)) & " Numerico"))
        ' Only the start, the line and message 54, is compared, since more text may follow.
        Assert.Equal("2|" & Mensagem(54), Erro().Substring(0, 2 + Mensagem(54).Length))
    End Sub

    <Theory>
    <InlineData("Escreva 1, 1, ""x""", 3)>
    <InlineData("Rotina|Limpa", 31)>
    Sub Erro_no_inicio_da_rotina(texto As String, codigo As Integer)
        ' Here no wrapper is added. A text without "Rotina" fails with code 3, and a text with
        ' "Rotina" but no "FimRotina" fails with code 31.
        Executa(texto.Replace("|", vbLf))
        Assert.Equal(Mensagem(codigo), Erro().Split("|"c)(1))
    End Sub

    ''' <summary>
    ''' An unknown code gives "?", so a wrong code in the test data makes the assertion fail.
    ''' </summary>
    Private Shared Function Mensagem(codigo As Integer) As String
        Select Case codigo
            Case 3 : Return "Início da rotina não encontrado."
            Case 5 : Return "Comando de declaração incompleto."
            Case 6 : Return "Tipo de variável inválido ou não definido."
            Case 7 : Return "Nome de variável não definido."
            Case 8 : Return "Variável não permitida ou já existente"
            Case 9 : Return "Excesso de vírgulas na declaração."
            Case 16 : Return "Falta operando."
            Case 21 : Return "Rótulo não encontrado"
            Case 22 : Return "Cor inválida"
            Case 23 : Return "Falta indicação de linha e coluna."
            Case 25 : Return "Faltam parâmetros."
            Case 26 : Return "Comando inválido."
            Case 31 : Return "Fim de rotina não encontrado."
            Case 32 : Return "Variável não declarada"
            Case 36 : Return "ENQUANTO sem o FACA."
            Case 38 : Return "FIMENQUANTO sem ENQUANTO."
            Case 41 : Return "ATEQUE sem REPITA."
            Case 45 : Return "FIMPARA sem PARA."
            Case 54 : Return "Excesso de variáveis declaradas."
            Case 65 : Return "Impossível chamar SUBROTINA dentro de outra."
            Case 44 : Return "Iniciação inválida da estrutura 'PARA'."
            Case 47 : Return "Não é possível aninhar estruturas 'CASO'."
            Case 48 : Return "Instrução 'SEJA' fora da estrutura 'CASO'."
            Case 49 : Return "'SEJA' sem 'FACA'."
            Case 50 : Return "'FIMCASO' não encontrado."
            Case 64 : Return "SUBROTINA não encontrada"
            Case 67 : Return "Fim de Subrotina impróprio."
            Case 70 : Return "Algoritmo não encontrado"
            Case 75 : Return "Coordenada não definida. Sintaxe"
            Case 79 : Return "Porta serial ou taxa de transmissão não selecionada."
        End Select
        Return "?"
    End Function
End Class
