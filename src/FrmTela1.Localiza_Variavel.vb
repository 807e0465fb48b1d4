' Looks up a variable name, optionally indexed as NAME[index], among the program's character and
' numeric scalars and arrays. It reports a hit through shared fields: XINDVAR holds its slot,
' XTIPOVAR its kind (1 numeric, 2 character), XINDARRANJO the array index and yVal its value.
' Character tables are searched before numeric ones, so a name in both resolves as character. Bad
' indexes go to errado with 74, while unknown names and runtime errors reach FIM.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Printing


Partial Public Class FrmTela1
    Inherits System.Windows.Forms.Form

#Region "DECLARACAO DE VARIAVEIS"


#End Region

    Function localiza_variavel(ByVal VV)
        ' Any runtime error, such as an out-of-range array read, lands on FIM the same way an
        ' unknown name does.
        On Error GoTo FIM
        yCalc = True
        yVal = 0
        AX9 = InStr(1, VV, "[")
        AX99 = InStr(1, VV, "]")
        XINDARRANJO = 0 'indice do arranjo
        XINDVAR = 0
        XTIPOVAR = 0
        Dim X As Integer
        If AX9 <> 0 And AX99 <> 0 Then
            ' For "NOTAS[3]", AX9 is 6 and AX99 is 8, so Mid takes one character from position 7,
            ' giving "3".
            EXPRARRANJO = UCase(Trim(Mid(VV, AX9 + 1, AX99 - AX9 - 1)))
            If EXPRARRANJO = "" Then
                A = (errado(74, "", i))
                Exit Function
            Else
                ' Codes above 64 mean the index starts with a letter, so it is read as a name,
                ' while digits (codes 48 to 57) go to Xdec. Only numeric scalars are searched, and
                ' since the loop never exits early, the last matching name wins.
                If Asc(EXPRARRANJO) > 64 Then 'num. ou var. caractere
                    For X = 1 To QTDE_NUM ' procura a variavel que indexa o arranjo
                        If NOME_NUM(X) = EXPRARRANJO Then
                            XINDARRANJO = VALOR_NUM(X) ' o valor da variavel eh o indice
                        End If
                    Next
                    If XINDARRANJO < 1 Then
                        A = (errado(74, "", i))
                        Exit Function
                    End If
                Else
                    XINDARRANJO = Xdec(EXPRARRANJO)
                    If XINDARRANJO < 1 Then
                        A = (errado(74, "", i))
                        Exit Function
                    End If
                End If
            End If
            ' Strips the bracket part, so "NOTAS[3]" becomes "NOTAS", which is also the name
            ' errado receives if no array matches.
            VV = Strings.Left(VV, AX9 - 1)
            For X = 1 To QTDE_ARRANJO_CHAR
                If VV = NOME_ARRANJO_CHAR(X) Then
                    If XINDARRANJO > DIMENSAO_ARRANJO_CHAR(X) Then
                        A = (errado(74, "", i))
                        Exit Function
                    End If
                    XINDVAR = X
                    XTIPOVAR = 2
                    ' Val reads leading digits, so "12abc" gives 12 and text with no leading
                    ' digits gives 0.
                    yVal = Val(VALOR_ARRANJO_CHAR(X, XINDARRANJO))
                    Exit Function
                End If
            Next
            For X = 1 To QTDE_ARRANJO_NUM
                If VV = NOME_ARRANJO_NUM(X) Then
                    If XINDARRANJO > DIMENSAO_ARRANJO_NUM(X) Then
                        A = (errado(74, "", i))
                        Exit Function
                    End If
                    XINDVAR = X
                    XTIPOVAR = 1
                    yVal = VALOR_ARRANJO_NUM(X, XINDARRANJO)
                    Exit Function
                End If
            Next
        Else
            For X = 1 To QTDE_CHAR
                If NOME_CHAR(X) = VV Then
                    XINDVAR = X
                    XTIPOVAR = 2
                    yVal = Val(VALOR_CHAR(X))
                    Exit Function
                End If
            Next
            For X = 1 To QTDE_NUM
                If NOME_NUM(X) = VV Then
                    XINDVAR = X
                    XTIPOVAR = 1
                    yVal = VALOR_NUM(X)
                    Exit Function
                End If
            Next
        End If
' Reached by falling through every search without a match.
FIM:
        A = (errado(35, VV, i))
        Exit Function
    End Function


End Class
