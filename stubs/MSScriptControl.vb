' Stand-in for the Microsoft Script Control (a COM component, not available here). It does the real
' work for what the program asks of it: VBScript arithmetic on numbers with + - * / \ ^ MOD, unary
' signs and parentheses, with VBScript's precedence (^, unary sign, * /, \, MOD, + -) and its integer
' rules for \ and MOD. A malformed expression or a division by zero raises an error.
Namespace Global.MSScriptControl
    Public Class ScriptControl
        ''' <summary>
        ''' Language and UseSafeSubset are stored but never read in this stub, while the real
        ''' control uses Language to choose its script engine.
        ''' </summary>
        Public Property Language As String = ""
        Public Property UseSafeSubset As Boolean

        Private texto As String
        Private pos As Integer

        ''' <summary>
        ''' Always returns a Double in this stub, while the real control returns VBScript's own
        ''' subtypes, such as an Integer for 2+3; any input other than numeric arithmetic raises an
        ''' error here.
        ''' </summary>
        Public Function Eval(ByVal Expression As String) As Object
            texto = Expression
            pos = 0
            Dim valor As Double = Soma()
            Espacos()
            If pos < texto.Length Then Throw New ArgumentException("Erro de sintaxe: " & Expression)
            Return valor
        End Function

        ''' <summary>Runs a statement that is an expression, discarding its value.</summary>
        Public Sub ExecuteStatement(ByVal Statement As String)
            ' This stub accepts only an arithmetic expression, while the real control runs any
            ' VBScript statement, such as an assignment.
            Eval(Statement)
        End Sub

        Private Sub Espacos()
            While pos < texto.Length AndAlso texto(pos) = " "c
                pos += 1
            End While
        End Sub

        Private Function Le(ByVal simbolo As String) As Boolean
            Espacos()
            If String.Compare(texto, pos, simbolo, 0, simbolo.Length, True) = 0 AndAlso pos + simbolo.Length <= texto.Length Then
                pos += simbolo.Length
                Return True
            End If
            Return False
        End Function

        Private Function Soma() As Double
            Dim valor As Double = Modulo()
            Do
                If Le("+") Then
                    valor += Modulo()
                ElseIf Le("-") Then
                    valor -= Modulo()
                Else
                    Return valor
                End If
            Loop
        End Function

        Private Function Modulo() As Double
            Dim valor As Double = DivisaoInteira()
            While Le("MOD")
                Dim divisor As Long = Inteiro(DivisaoInteira())
                valor = Inteiro(valor) Mod divisor
            End While
            Return valor
        End Function

        Private Function DivisaoInteira() As Double
            Dim valor As Double = Produto()
            While Le("\")
                Dim divisor As Long = Inteiro(Produto())
                valor = Inteiro(valor) \ divisor
            End While
            Return valor
        End Function

        Private Function Produto() As Double
            Dim valor As Double = Sinal()
            Do
                If Le("*") Then
                    valor *= Sinal()
                ElseIf Le("/") Then
                    Dim divisor As Double = Sinal()
                    If divisor = 0 Then Throw New DivideByZeroException()
                    valor /= divisor
                Else
                    Return valor
                End If
            Loop
        End Function

        Private Function Sinal() As Double
            If Le("-") Then Return -Sinal()
            If Le("+") Then Return Sinal()
            Return Potencia()
        End Function

        Private Function Potencia() As Double
            Dim valor As Double = Primario()
            While Le("^")
                Dim expoente As Double
                If Le("-") Then
                    expoente = -Primario()
                Else
                    Le("+")
                    expoente = Primario()
                End If
                valor = Math.Pow(valor, expoente)
            End While
            Return valor
        End Function

        Private Function Primario() As Double
            If Le("(") Then
                Dim valor As Double = Soma()
                If Not Le(")") Then Throw New ArgumentException("Falta ')'")
                Return valor
            End If
            Espacos()
            Dim inicio As Integer = pos
            While pos < texto.Length AndAlso (Char.IsDigit(texto(pos)) OrElse texto(pos) = "."c)
                pos += 1
            End While
            If pos > inicio AndAlso pos < texto.Length AndAlso Char.ToUpperInvariant(texto(pos)) = "E"c Then
                pos += 1
                If pos < texto.Length AndAlso (texto(pos) = "+"c OrElse texto(pos) = "-"c) Then pos += 1
                While pos < texto.Length AndAlso Char.IsDigit(texto(pos))
                    pos += 1
                End While
            End If
            If pos = inicio Then Throw New ArgumentException("Esperado um número na posição " & (pos + 1))
            Return Double.Parse(texto.Substring(inicio, pos - inicio), Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>VBScript rounds the operands of \ and MOD to whole numbers, halves to even.</summary>
        Private Shared Function Inteiro(ByVal valor As Double) As Long
            Return CLng(Math.Round(valor, MidpointRounding.ToEven))
        End Function
    End Class
End Namespace
