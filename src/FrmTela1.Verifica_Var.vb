' Checks whether a proposed identifier may be declared as a new variable, returning True only if
' it passes every check in order. First, it must not already appear in any of the four name tables
' (NOME_CHAR, NOME_NUM, NOME_ARRANJO_NUM, NOME_ARRANJO_CHAR), whose fill counts are QTDE_CHAR,
' QTDE_NUM, QTDE_ARRANJO_NUM and QTDE_ARRANJO_CHAR. Second, it must start with an uppercase ASCII
' letter and contain only A–Z or 0–9. Third, it must not equal any reserved word. The tables,
' counts and loop variables L99/VV99 are shared form state, so the tables must be filled before
' this is called. Any runtime error jumps to a handler that reports code 69 through errado.
Option Strict Off
Option Explicit On
Partial Public Class FrmTela1
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' VV is untyped, and with Option Strict Off the comparisons below are late-bound. The function
    ''' returns False on the first failed check.
    ''' </summary>
    Function verifica_var(ByVal VV)
        On Error GoTo errou

        ' The tables are read from index 1 up to their fill count, so a count of 0 skips that
        ' table. A name already declared in any table, whatever its kind, is refused as a
        ' duplicate.
        For L99 = 1 To QTDE_CHAR
            If NOME_CHAR(L99) = VV Then
                verifica_var = False
                Exit Function
            End If
        Next


       
        For L99 = 1 To QTDE_NUM
            If NOME_NUM(L99) = VV Then
                verifica_var = False
                Exit Function
            End If
        Next

       
        For L99 = 1 To QTDE_ARRANJO_NUM
            If NOME_ARRANJO_NUM(L99) = VV Then
                verifica_var = False
                Exit Function
            End If
        Next
       
        For L99 = 1 To QTDE_ARRANJO_CHAR
            If NOME_ARRANJO_CHAR(L99) = VV Then
                verifica_var = False
                Exit Function
            End If
        Next
       
        ' The first character's code must be 65–90, i.e. 'A'–'Z'. For example, "1X" gives 49 and
        ' "x" gives 120, and both return False. An empty VV makes Asc fail, which sends control to
        ' errou.
        If Asc(Strings.Left(VV, 1)) < 65 Or Asc(Strings.Left(VV, 1)) > 90 Then
            verifica_var = False
            Exit Function
        End If


        ' Each character must be a digit (48–57) or an uppercase letter (65–90). The two tests
        ' reject codes outside 48–90 and then the gap 58–64. For example, "AB-1" fails on '-'
        ' (45), and "A:1" fails on ':' (58).
        For L99 = 1 To Len(VV)
            VV99 = Asc(Mid(VV, L99, 1))
            If VV99 > 90 Or VV99 < 48 Then
                verifica_var = False
                Exit Function
            End If
            If VV99 > 57 And VV99 < 65 Then
                verifica_var = False
                Exit Function
            End If
        Next
      
        ' The nested Ifs act as one long AND, so True is reached only when VV differs from every
        ' listed word. Any match falls through to the False below.
        If VV <> "FTECLA" And VV <> "ESCREVA" And VV <> "RECEBA" And VV <> "DECLARE" And VV <> "Xclick" And VV <> "Yclick" Then
            If VV <> "LIMPA" And VV <> "CORTEXTO" And VV <> "CORFUNDO" And VV <> "CORESTEXTO" And VV <> "POSICIONE" Then
                If VV <> "MOLDURA" And VV <> "VAPARA" And VV <> "SE" And VV <> "SENAO" Then
                    If VV <> "FIMSE" And VV <> "ROTINA" And VV <> "FIMROTINA" And VV <> "MOLDURADUPLA" Then
                        If VV <> "INTERROMPA" And VV <> "PAUSA" And VV <> "E" And VV <> "OU" And VV <> "ABRA_SERIAL" Then
                            If VV <> "MOD" And VV <> "DIV" And VV <> "RAIZ" And VV <> "SENO" And VV <> "FECHE_SERIAL" Then
                                If VV <> "COS" And VV <> "TRUNCA" And VV <> "ARREDONDA" And VV <> "HOJE" And VV <> "ATRASE" And VV <> "SOM" Then
                                    If VV <> "LOG" And VV <> "TAN" And VV <> "ATN" And VV <> "EXP" And VV <> "RETANGULO" And VV <> "RETÂNGULO" Then
                                        If VV <> "...ESCREVA" And VV <> "ATIVE" And VV <> "GRAF_ESCREVA" And VV <> "HABILITAGRADE" And VV <> "DESABILITAGRADE" Then
                                            If VV <> "ARRED1" And VV <> "ARRED2" And VV <> "ARRED3" And VV <> "ARRED4" And VV <> "MOSTRA_PLACA" Then
                                                If VV <> "ENQUANTO" And VV <> "FIMENQUANTO" And VV <> "PARA" And VV <> "FIMPARA" Then
                                                    If VV <> "ATE" And VV <> "FACA" And VV <> "CASO" And VV <> "FIMCASO" Then
                                                        If VV <> "SEJA" And VV <> "REPITA" And VV <> "ATEQUE" And VV <> "FIM" And VV <> "RECEBA_SERIAL" And VV <> "ENVIE_SERIAL" Then
                                                            If VV <> "CASONAO" And VV <> "SERVO_MOTOR_1" And VV <> "LSERVO_MOTOR_1" And VV <> "LSERVO_MOTOR_2" Then
                                                                If VV <> "NAO" And VV <> "CHAME" And VV <> "SERVO_MOTOR_2" And VV <> "SERVO_MOTOR_5" And VV <> "LSERVO_MOTOR_3" Then
                                                                    If VV <> "SUBROTINA" And VV <> "FIMSUBROTINA" And VV <> "PROCESSE" And VV <> "SERVO_MOTOR_3" And VV <> "SERVO_MOTOR_4" And VV <> "LSERVO_MOTOR_4" Then
                                                                        If VV <> "PASSO" And VV <> "ESCALA" And VV <> "ELIPSE" Then
                                                                            If VV <> "PONTO" And VV <> "LINHA" And VV <> "CIRCULO" And VV <> "CORPONTO" Then
                                                                                If VV <> "CÍRCULO" And VV <> "SENÃO" And VV <> "ATÉ" And VV <> "LSERVO_MOTOR_5" Then
                                                                                    If VV <> "ATÉQUE" And VV <> "CASONÃO" And VV <> "NÃO" And VV <> "SENÃO" And VV <> "ATÉ" And VV <> "FAÇA" And VV <> "TAMANHOPONTO" Then
                                                                                        If VV <> "LIGA_SAIDA" And VV <> "DESLIGA_SAIDA" And VV <> "LIGA_SAÍDA" And VV <> "DESLIGA_SAÍDA" And VV <> "P_SAIDAS" And VV <> "P_SAÍDAS" Then
                                                                                            verifica_var = True
                                                                                            Exit Function
                                                                                        End If
                                                                                    End If
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If


        ' Reached only when VV equals one of the reserved words above.
        verifica_var = False
        Exit Function
' If an error is raised before any assignment, the function has not been given a value and returns
' Nothing.
errou:
        ' Reports error 69 and stores errado's result in A. The function then ends without setting
        ' its own return value here.
        A = errado(69, "", i)
    End Function
End Class
