''' <summary>
''' Holds program-wide public state that every form reads and writes directly: run flags such as
''' executou and executando, cursor, colour and click positions, file name and folder, font and form
''' layout sizes, and the serial port name and baud rate. It also declares the Win32 functions
''' ShellExecuteA from shell32 and Beep from kernel32. Recebe groups one received value with its
''' flags, type and index fields, and Aut_registro holds two strings; each has one shared instance,
''' rec and aut_reg. primeiravez starts True, while the other Booleans start False.
''' </summary>
Module modTela
    Public leu, SaidaComErro, xpasso, flagabrir, flagCor, flagX, FlagY As Boolean
    Public primeiravez As Boolean = True
    Public parametro As String
    Public arquivo_autenticacao As String
    Public tecla As Integer
    Public corapaga As Object
    Public pausa As Boolean
    Public xlinha, xcoluna, xcolatual, Xclicado, Yclicado As Integer
    Public Corclicada, cor_do_ponto As String
    Public Cred, Cgreen, Cblue As Integer
    Public CORANT As Double
    Public xcor, ylinha, ycoluna, kcoluna As Integer
    Public salvou, executou As Boolean
    Public nomearq, unidade As String
    Public diretorio As String
    Public sair, abrir, executando, PASSO, ftecla As Boolean
    Public margem_padrao As Integer
    Public LarguraForm, ComprimentoForm, PosicaoSair, PosicaoStatus As Double
    Public TamanhoFonte As Integer
    Public NomeFonte As String
    Public Posicao_Anterior_Cursor, Origem_Cursor As Object
    Public NomePortaSerial As String
    Public BaudPortaSerial As Single
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As IntPtr, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As IntPtr
    Public Declare Function Beep Lib "kernel32" (ByVal soundFrequency As Integer, ByVal soundDuration As Integer) As Integer

    Structure Aut_registro
        Dim n1 As String
        Dim n2 As String
    End Structure
    Structure Recebe
        Dim ativado As Boolean
        Dim valor As String
        Dim tipovar As Integer
        Dim indvar As Integer
        Dim arranjo As Integer
    End Structure
    Public rec As Recebe
    Public aut_reg As New Aut_registro
End Module
