' Loads the text file named by EXPR9 into txtaux, titles the form with the bare file name, clears
' Txtconcat, then runs Separa_Linhas_Concatenadas. Any failure jumps to errado with code 70.
' FuCase uppercases text outside double quotes.
Partial Public Class FrmTela1
    Inherits System.Windows.Forms.Form


    Function chame()
        'Captura erro para testar Path
        On Error GoTo TrataErro
        Limpa_Tela()
        Escreva_Tela("Carregando " & EXPR9 & "...", 1, 1, COR_DEFINIDA)
        EXPR9 = Trim(EXPR9)
        txtaux.Text = My.Computer.FileSystem.ReadAllText(EXPR9, System.Text.Encoding.Default)

        'Tira path
        Dim Pos As Integer
        ' If no backslash exists, Pos ends at -1 and the whole name is kept; "C:\a\b.txt" gives
        ' "b.txt".
        For Pos = EXPR9.Length - 1 To 0 Step -1
            If EXPR9.Substring(Pos, 1) = "\" Then
                Exit For
            End If
        Next
        EXPR9 = EXPR9.Substring(Pos + 1, EXPR9.Length - Pos - 1)

        Me.Text = EXPR9
        Txtconcat.Text = ""
        Separa_Linhas_Concatenadas()
        Exit Function

TrataErro:
        A = errado(70, EXPR9, i)
    End Function

   Public Function FuCase(Expr109)
      Expr109A = ""
      Aspa109 = False
      Dim Ftamanho As Integer = Len(Expr109)

      For I109 = 1 To Ftamanho
         X109 = Mid(Expr109, I109, 1)

         ' Each quote toggles Aspa109, so ab"cd"e becomes AB"cd"E.
         If X109 = Chr(34) Then      'aspas
            If Aspa109 Then
               Aspa109 = False
            Else
               Aspa109 = True
            End If
         Else
            If Aspa109 Then
            Else
               X109 = UCase(X109)
            End If
         End If
         Expr109A = Expr109A & X109
      Next

      FuCase = Expr109A
   End Function

End Class
