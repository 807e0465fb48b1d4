Imports System.Threading
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmTela1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Single fields. Like every field here without an initializer, they start at zero, Nothing or
    ''' False when the form is constructed.
    ''' </summary>
    Dim espaco_letra, espaco_linha As Single
    Dim DirFonte As String
    Dim pfc As System.Drawing.Text.PrivateFontCollection
    Dim INTERS_Fonte As FontFamily
    ''' <summary>
    ''' Bitmap and Graphics wrap GDI+ handles. Replacing one of these fields without calling Dispose
    ''' on the old object holds those handles until finalization.
    ''' </summary>
    Dim Gbitmap As Bitmap
    Dim Gbitmap_aux As Bitmap
    Dim Gbitmap_transp As Bitmap
    Dim GTela As Drawing.Graphics
    Dim Gtela_aux As Drawing.Graphics
    Dim tescala As String
    Dim fundo As Color
    Dim letra As Color
    Dim fundo_moldura As Color
    Dim graf_cor As Color
    ''' <summary>
    ''' SolidBrush is IDisposable too, so the same holds when this brush is replaced.
    ''' </summary>
    Dim graf_preenchimento As SolidBrush
    ''' <summary>
    ''' Each palette has 16 entries, indices 0 to 15.
    ''' </summary>
    Dim C_fundo(15) As Color
    Dim C_letra(15) As Color
    Dim C_moldura(15) As Color
    Dim cor_grade As Color
    Dim cor_eixos As Color
    Dim colunainicial As Integer
    ''' <summary>
    ''' The initializer sets it to False on every new instance of the form.
    ''' </summary>
    Dim errou As Boolean = False
    Const BufferInSize As Integer = 8
    Const BufferOutSize As Integer = 8
    ''' <summary>
    ''' VB array bounds are upper indices, so this holds 9 bytes (0 to 8), one more than
    ''' BufferInSize. BufferOut is sized the same way.
    ''' </summary>
    Dim BufferIn(BufferInSize) As Byte
    Dim BufferOut(BufferOutSize) As Byte
    ''' <summary>
    ''' In VB.NET the trailing As Object applies to all seven names. Each is late-bound, so member
    ''' access on them is resolved at run time.
    ''' </summary>
    Dim Sensor1, Sensor2, Sensor3, EntDig1, EntDig2, EntDig3, EntDig4 As Object
    Dim ang1, ang2, ang3, ang4 As Integer
    Dim USBConect, placa As Integer
    Dim RECEBIDO_SERIAL As String
    Dim p As Object
    Dim t As Integer

    ''' <summary>
    ''' Both start True, while the three flags below start False because Boolean fields without an
    ''' initializer default to False.
    ''' </summary>
    Dim primeiravez As Boolean = True
    Dim primeiravezGrade As Boolean = True
    Dim flag_timer As Boolean
    Dim flag_vapara As Boolean
    Dim flag_ftecla As Boolean
#Region "Compara"

#Region " variaveis "

    Dim xmsg As Object
    Dim Saida_999 As Boolean
    ''' <summary>
    ''' The lowercase dim keyword is equivalent to Dim because VB keywords are case-insensitive.
    ''' </summary>
    dim iniciourotina As Boolean
    dim xx As Object
    dim yy As Object
    dim Aspecto as Object
    Dim cc As Byte

    Dim teclaf As Integer
    Dim doev As Integer
    dim teclaf_char As String

    dim YHeight as Double
    dim YWidth as Double
    dim Veri as String

#End Region

    dim yVal as Object
    dim yCalc as Boolean
    dim ASPA as boolean

#End Region

#Region "Proc_tela1"

#Region " Parte 1 - Definição e declaração de variáveis "

    ''' <summary>
    ''' Bound 30 gives 31 slots, 0 to 30, the same as VALOR_CHAR.
    ''' </summary>
    Dim NOME_CHAR(30) As Object
    Dim VALOR_CHAR(30) As Object
    ''' <summary>
    ''' These are declared without a type, so their elements are Object.
    ''' </summary>
    Dim NOME_NUM(60)
    ''' <summary>
    ''' Bound 10 gives 11 slots, 0 to 10.
    ''' </summary>
    Dim PAR9(10) As Object
    ''' <summary>
    ''' It has the same bound as NOME_NUM, so both have 61 slots.
    ''' </summary>
    Dim VALOR_NUM(60)

    Dim NOME_ARRANJO_CHAR(5) As Object
    ''' <summary>
    ''' There is one row per name slot in NOME_ARRANJO_CHAR (0 to 5), and each row has 101 elements
    ''' (0 to 100).
    ''' </summary>
    Dim VALOR_ARRANJO_CHAR(5, 100) As Object
    ''' <summary>
    ''' Bound 5 matches NOME_ARRANJO_CHAR, giving one entry per name slot.
    ''' </summary>
    Dim DIMENSAO_ARRANJO_CHAR(5)
    Dim NOME_ARRANJO_NUM(10)
    ''' <summary>
    ''' It has 11 rows (0 to 10) of 101 elements, 1,111 untyped elements in total, one row per
    ''' NOME_ARRANJO_NUM slot.
    ''' </summary>
    Dim VALOR_ARRANJO_NUM(10, 100)
    Dim DIMENSAO_ARRANJO_NUM(10)
    ''' <summary>
    ''' Both names are Object, since As Object covers the whole list.
    ''' </summary>
    Dim QTDE_ARRANJO_CHAR, QTDE_ARRANJO_NUM As Object

    ''' <summary>
    ''' All six are Byte, so any value outside 0 to 255 throws OverflowException under VB's default
    ''' checked arithmetic.
    ''' </summary>
    Dim AX9, AX99, XINDVAR, XINDARRANJO, XTIPOVAR, ARRANJO9 As Byte
    ''' <summary>
    ''' M and NUMERO_DA_LINHA share the bound 2000, so both accept indices 0 to 2000.
    ''' </summary>
    Dim M(2000) As Object, NUMERO_DA_LINHA(2000) As Integer, Ind_Linha As Integer
    ''' <summary>
    ''' It has 301 slots (0 to 300), and N_SENAO and N_FIMSE below use the same bound.
    ''' </summary>
    Dim N_SE(300) As Object

    Dim N_SENAO(300) As Object
    Dim N_FIMSE(300) As Object
    ''' <summary>
    ''' Single stores whole numbers exactly only up to 16,777,216 (2^24), so integer values kept in
    ''' these fields lose precision beyond that.
    ''' </summary>
    Dim DECLS, LINHA9, COLUNA9, COLUNA91, COLUNATUAL, IP99 As Single
    Dim L91, C91, L92, C92 As Object
    Dim INICIO9, QTDE_CHAR, QTDE_NUM, COR_NORMAL, FUNDO_NORMAL, COR_DEFINIDA, FUNDO_DEFINIDO, FUNDO_LETRA_DEFINIDO, TIPO9 As Integer
    Dim IND99 As Integer
    Dim ABRIU As Integer
    Dim CRLF As String
    Dim XL, COMANDO9, Comando9_Aux, EXPR9, EXPR99, EXPR9A, EXPRARRANJO, IND9 As String
    Dim MARG, XMARG, MARG9 As Object
    ''' <summary>
    ''' All nine are Object, so arithmetic and comparisons on them, i included, are late-bound.
    ''' </summary>
    Dim XPOSI, INICIO, LINHA, P9, INDSE, i, I9, I99, I999 As Object
    Dim MUDOU As Boolean
    Dim A99, C99, C999, X9, X99, I88, X88, A As Object
    Dim FLAG, FLAG1 As Object
    Dim VARIA9, VARIA99, op_logico As Object
    Dim TERMO1, TERMO2, OP1, TERMO As String
    Dim TERMOA, OP2 As String
    Dim PX9 As String
    Dim TIPOSE, CAR_SE1, CAR_SE2, NUM_SE1, NUM_SE2 As Object
    Dim TIPOSEA, CAR_SE1A, CAR_SE2A, NUM_SE1A, NUM_SE2A As Object
    ''' <summary>
    ''' Every name here is Integer, FLAG2 included.
    ''' </summary>
    Dim P99, IND999, TIPO99, COR99, P88, P8, P7, I77, I777, P6, FLAG2, I66 As Integer
    Dim Graf_X, Graf_Y As Integer    'ALTERACAO PARA TELA GRAFICA
    Dim VV, VV99, C33, v33, I33, T1, OPE, T2, L99, Y As Object  'ALTERACAO PARA TELA GRAFICA
    Dim RETORNA As Boolean 'ALTERACAO PARA TELA GRAFICA
    Dim ibot, xbot As Integer
    ''' <summary>
    ''' All nine are String.
    ''' </summary>
    Dim EXPRESSAO, EXPAUX, TERMO91, TERMO92, XT, XZ, xCalc, ENTRE, SINAL As String
    Dim EXPR8 As String, EXPR88 As String, TERMOX As String, TERMO7 As String, TERMO6 As String
    'INTER_S ano 2000***
    Dim EXPR6, EXPR66, X66 As String
    Dim XP9, XPOS1, XPOS2, f, XP9MAIS, XP9MENOS As Integer
    Dim LINHA_FIMCASO, TIME_OUT As Integer
    ''' <summary>
    ''' Every name in this list is Object, the arrays included. N_PARA and N_FIMPARA hold 31 entries
    ''' each.
    ''' </summary>
    Dim INDPARA, INDATUA, N_PARA(30), N_FIMPARA(30), LIMITE As Object
    ''' <summary>
    ''' It holds 31 flags, matching the 0 to 30 range of N_PARA and N_FIMPARA.
    ''' </summary>
    Dim ATIV_PARA(30) As Boolean
    ''' <summary>
    ''' Here As Integer covers the arrays too, so N_ENQ and N_FIMENQ are 31-element Integer arrays.
    ''' The next line follows the same pattern for the REP names.
    ''' </summary>
    Dim INDENQ, ENQATUA, N_ENQ(30), N_FIMENQ(30) As Integer
    Dim INDREP, REPATUA, N_REP(30), N_FIMREP(30) As Integer
    Dim PARTE1, PARTE2 As String
    ''' <summary>
    ''' The As Boolean covers only the first three names; TIPO_CASO has its own Integer type.
    ''' </summary>
    Dim CASO_REALIZADO, CASO_AREALIZAR, ATIV_CASO As Boolean, TIPO_CASO As Integer
    ''' <summary>
    ''' NUM_CASO is Object while CAR_CASO and COMANDO_SEJA are String, because each As applies back
    ''' to the previous As.
    ''' </summary>
    Dim NUM_CASO As Object, CAR_CASO, COMANDO_SEJA As String
    Dim VAR_AUX As String
    Dim PARTE_INICIO, PARTE_FIM As Integer
    Dim EXPR4 As String, P4 As Integer, FLAG4 As Boolean
    'INTER_S ano 2000***
    Dim VARI1 As String
    Dim REGANT As Integer
    Dim CAMINHO As String
    Dim TAM_AUX As Integer
    Dim ATIV_SUB As Boolean, CHAMADA_SUB As Integer

    Dim Expr109, Expr109A, X109 As String
    Dim I109 As Integer, Aspa109 As Boolean
    Dim AL As String 'IN 09 (2008)
    ''' <summary>
    ''' TAMANHOLETRA is a Byte, so its range is 0 to 255, while TamanhoPonto is an Integer.
    ''' </summary>
    Dim TAMANHOLETRA As Byte, TamanhoPonto As Integer     'IN 09
    Dim kaka, ikaka As Object
    Dim pontox8, pontoy8, pontox9, pontoy9 As Single
    ''' <summary>
    ''' Both As Single clauses together make every name on this line Single.
    ''' </summary>
    Dim XYCENTRO, XCENTRO, YCENTRO As Single, raio9, Xraio9, Yraio9, I55, XYMAX, XMAX, YMAX As Single
    Dim Xescala, Yescala As Single, corgraf As Single, cor_preenchimento As Single, XYescala As Single
    Dim Zero_aux, X_aux, Y_aux, X_aux1, Y_aux1 As Single
    Dim passo10, PARA_PASSO As Single
    Dim Virg1, Virg2, Virg3, Virg4 As Integer

#End Region

#End Region

    ''' <summary>
    ''' Field initializers such as errou and primeiravez have already run before InitializeComponent
    ''' is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' Dispose(False) comes from the finalizer path, where managed objects must not be
            ' touched, so components is disposed only when disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                ' The container owns the objects built with Me.components: Timer1, Timer2,
                ' Timer_Digital, Timer_analog, Timer_vapara and MSComm1. This call therefore stops
                ' all five timers and disposes the serial port.
                components.Dispose()
            End If
        Finally
            ' The base Form disposes the controls in its Controls collection, such as the picture
            ' boxes and labels, which are not in components.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTela1))
        Me.pctfim = New System.Windows.Forms.GroupBox()
        Me.cmdok = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txtconcat = New System.Windows.Forms.TextBox()
        Me.image1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MSComm1 = New System.IO.Ports.SerialPort(Me.components)
        Me.txtaux = New System.Windows.Forms.TextBox()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.pctTela = New System.Windows.Forms.PictureBox()
        Me.cmdativaconsole = New System.Windows.Forms.Button()
        Me.text1 = New System.Windows.Forms.TextBox()
        Me.chkftecla = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblclicado = New System.Windows.Forms.Label()
        Me.chkgrade = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblcoordenada = New System.Windows.Forms.Label()
        Me.Timer_Digital = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_analog = New System.Windows.Forms.Timer(Me.components)
        Me.pctgrade = New System.Windows.Forms.PictureBox()
        Me.pctclaro = New System.Windows.Forms.PictureBox()
        Me.pctescuro = New System.Windows.Forms.PictureBox()
        Me.Chkvapara = New System.Windows.Forms.CheckBox()
        Me.Timer_vapara = New System.Windows.Forms.Timer(Me.components)
        Me.pctfim.SuspendLayout()
        CType(Me.image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctTela, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctgrade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctclaro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctescuro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pctfim
        '
        Me.pctfim.BackColor = System.Drawing.Color.White
        Me.pctfim.Controls.Add(Me.cmdok)
        Me.pctfim.Controls.Add(Me.Label3)
        Me.pctfim.Controls.Add(Me.Label2)
        Me.pctfim.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.pctfim.Location = New System.Drawing.Point(137, 72)
        Me.pctfim.Name = "pctfim"
        Me.pctfim.Size = New System.Drawing.Size(217, 97)
        Me.pctfim.TabIndex = 7
        Me.pctfim.TabStop = False
        Me.pctfim.Text = "GroupBox1"
        Me.pctfim.Visible = False
        '
        'cmdok
        '
        Me.cmdok.Location = New System.Drawing.Point(90, 67)
        Me.cmdok.Name = "cmdok"
        Me.cmdok.Size = New System.Drawing.Size(42, 21)
        Me.cmdok.TabIndex = 6
        Me.cmdok.Text = "OK"
        Me.cmdok.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(209, 22)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Programa encerrado normalmente"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(-3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(222, 24)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Fim de execução"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Txtconcat
        '
        Me.Txtconcat.Location = New System.Drawing.Point(666, 66)
        Me.Txtconcat.Multiline = True
        Me.Txtconcat.Name = "Txtconcat"
        Me.Txtconcat.Size = New System.Drawing.Size(128, 103)
        Me.Txtconcat.TabIndex = 8
        Me.Txtconcat.Visible = False
        '
        'image1
        '
        Me.image1.Image = CType(resources.GetObject("image1.Image"), System.Drawing.Image)
        Me.image1.Location = New System.Drawing.Point(10, 9)
        Me.image1.Name = "image1"
        Me.image1.Size = New System.Drawing.Size(15, 14)
        Me.image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.image1.TabIndex = 9
        Me.image1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Location = New System.Drawing.Point(31, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Clique aqui para iniciar"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(11, 37)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(195, 16)
        Me.ProgressBar1.TabIndex = 11
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 125
        '
        'txtaux
        '
        Me.txtaux.Location = New System.Drawing.Point(712, 31)
        Me.txtaux.Multiline = True
        Me.txtaux.Name = "txtaux"
        Me.txtaux.Size = New System.Drawing.Size(59, 64)
        Me.txtaux.TabIndex = 33
        Me.txtaux.Visible = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 50
        '
        'pctTela
        '
        Me.pctTela.BackColor = System.Drawing.Color.White
        Me.pctTela.Location = New System.Drawing.Point(0, 0)
        Me.pctTela.Name = "pctTela"
        Me.pctTela.Padding = New System.Windows.Forms.Padding(0, 0, 1000, 1000)
        Me.pctTela.Size = New System.Drawing.Size(817, 548)
        Me.pctTela.TabIndex = 37
        Me.pctTela.TabStop = False
        '
        'cmdativaconsole
        '
        Me.cmdativaconsole.Location = New System.Drawing.Point(37, 66)
        Me.cmdativaconsole.Name = "cmdativaconsole"
        Me.cmdativaconsole.Size = New System.Drawing.Size(86, 29)
        Me.cmdativaconsole.TabIndex = 38
        Me.cmdativaconsole.Text = "Button1"
        Me.cmdativaconsole.UseVisualStyleBackColor = True
        Me.cmdativaconsole.Visible = False
        '
        'text1
        '
        Me.text1.Location = New System.Drawing.Point(10, 59)
        Me.text1.Name = "text1"
        Me.text1.ReadOnly = True
        Me.text1.Size = New System.Drawing.Size(30, 20)
        Me.text1.TabIndex = 40
        Me.text1.Text = "text1"
        Me.text1.Visible = False
        '
        'chkftecla
        '
        Me.chkftecla.AutoSize = True
        Me.chkftecla.Location = New System.Drawing.Point(12, 85)
        Me.chkftecla.Name = "chkftecla"
        Me.chkftecla.Size = New System.Drawing.Size(52, 17)
        Me.chkftecla.TabIndex = 43
        Me.chkftecla.Text = "ftecla"
        Me.chkftecla.UseVisualStyleBackColor = True
        Me.chkftecla.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel1.Controls.Add(Me.lblclicado)
        Me.Panel1.Controls.Add(Me.chkgrade)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.lblcoordenada)
        Me.Panel1.Location = New System.Drawing.Point(-1, 548)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(818, 24)
        Me.Panel1.TabIndex = 44
        '
        'lblclicado
        '
        Me.lblclicado.AutoSize = True
        Me.lblclicado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblclicado.ForeColor = System.Drawing.Color.DimGray
        Me.lblclicado.Location = New System.Drawing.Point(511, 4)
        Me.lblclicado.Name = "lblclicado"
        Me.lblclicado.Size = New System.Drawing.Size(133, 15)
        Me.lblclicado.TabIndex = 3
        Me.lblclicado.Text = "Ponto clicado: nenhum"
        '
        'chkgrade
        '
        Me.chkgrade.AutoSize = True
        Me.chkgrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkgrade.Location = New System.Drawing.Point(14, 3)
        Me.chkgrade.Name = "chkgrade"
        Me.chkgrade.Size = New System.Drawing.Size(78, 19)
        Me.chkgrade.TabIndex = 0
        Me.chkgrade.Text = "Grade    | "
        Me.chkgrade.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(772, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Inter-S"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(748, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblcoordenada
        '
        Me.lblcoordenada.AutoSize = True
        Me.lblcoordenada.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcoordenada.Location = New System.Drawing.Point(96, 4)
        Me.lblcoordenada.Name = "lblcoordenada"
        Me.lblcoordenada.Size = New System.Drawing.Size(245, 15)
        Me.lblcoordenada.TabIndex = 0
        Me.lblcoordenada.Text = "Escala da grade: 1:10      Coordenada: xx,xx"
        '
        'Timer_Digital
        '
        Me.Timer_Digital.Interval = 50
        '
        'Timer_analog
        '
        Me.Timer_analog.Interval = 50
        '
        'pctgrade
        '
        Me.pctgrade.BackColor = System.Drawing.Color.Transparent
        Me.pctgrade.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pctgrade.Image = CType(resources.GetObject("pctgrade.Image"), System.Drawing.Image)
        Me.pctgrade.Location = New System.Drawing.Point(0, 1)
        Me.pctgrade.Name = "pctgrade"
        Me.pctgrade.Padding = New System.Windows.Forms.Padding(0, 0, 1000, 1000)
        Me.pctgrade.Size = New System.Drawing.Size(817, 548)
        Me.pctgrade.TabIndex = 46
        Me.pctgrade.TabStop = False
        '
        'pctclaro
        '
        Me.pctclaro.BackColor = System.Drawing.Color.Transparent
        Me.pctclaro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pctclaro.Image = CType(resources.GetObject("pctclaro.Image"), System.Drawing.Image)
        Me.pctclaro.Location = New System.Drawing.Point(0, -1)
        Me.pctclaro.Name = "pctclaro"
        Me.pctclaro.Padding = New System.Windows.Forms.Padding(0, 0, 1000, 1000)
        Me.pctclaro.Size = New System.Drawing.Size(817, 548)
        Me.pctclaro.TabIndex = 47
        Me.pctclaro.TabStop = False
        Me.pctclaro.Visible = False
        '
        'pctescuro
        '
        Me.pctescuro.BackColor = System.Drawing.Color.Transparent
        Me.pctescuro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pctescuro.Image = CType(resources.GetObject("pctescuro.Image"), System.Drawing.Image)
        Me.pctescuro.Location = New System.Drawing.Point(0, 0)
        Me.pctescuro.Name = "pctescuro"
        Me.pctescuro.Padding = New System.Windows.Forms.Padding(0, 0, 1000, 1000)
        Me.pctescuro.Size = New System.Drawing.Size(817, 548)
        Me.pctescuro.TabIndex = 48
        Me.pctescuro.TabStop = False
        Me.pctescuro.Visible = False
        '
        'Chkvapara
        '
        Me.Chkvapara.AutoSize = True
        Me.Chkvapara.Location = New System.Drawing.Point(10, 121)
        Me.Chkvapara.Name = "Chkvapara"
        Me.Chkvapara.Size = New System.Drawing.Size(77, 17)
        Me.Chkvapara.TabIndex = 49
        Me.Chkvapara.Text = "chkvapara"
        Me.Chkvapara.UseVisualStyleBackColor = True
        Me.Chkvapara.Visible = False
        '
        'Timer_vapara
        '
        Me.Timer_vapara.Interval = 1
        '
        'FrmTela1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(817, 571)
        Me.Controls.Add(Me.Chkvapara)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chkftecla)
        Me.Controls.Add(Me.text1)
        Me.Controls.Add(Me.cmdativaconsole)
        Me.Controls.Add(Me.txtaux)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.image1)
        Me.Controls.Add(Me.Txtconcat)
        Me.Controls.Add(Me.pctfim)
        Me.Controls.Add(Me.pctgrade)
        Me.Controls.Add(Me.pctTela)
        Me.Controls.Add(Me.pctescuro)
        Me.Controls.Add(Me.pctclaro)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmTela1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "FrmTela1"
        Me.pctfim.ResumeLayout(False)
        CType(Me.image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctTela, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctgrade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctclaro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctescuro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' A hidden GroupBox holding cmdok, Label2 and Label3, which together show the end-of-execution
    ''' message.
    ''' </summary>
    Friend WithEvents pctfim As System.Windows.Forms.GroupBox
    Friend WithEvents cmdok As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txtconcat As System.Windows.Forms.TextBox
    Friend WithEvents image1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' This is the only timer enabled in InitializeComponent. It ticks about every 125 ms (8 times
    ''' a second) once the message loop runs, while the other timers start disabled.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' SerialPort raises DataReceived on a worker thread, so handlers must marshal to the UI thread
    ''' before touching controls.
    ''' </summary>
    Friend WithEvents MSComm1 As System.IO.Ports.SerialPort
    Friend WithEvents txtaux As System.Windows.Forms.TextBox
    ''' <summary>
    ''' It is 817 by 548 pixels, the same bounds as pctgrade, pctclaro and pctescuro. It was added
    ''' after pctgrade but before pctescuro and pctclaro, so it is drawn above those two, which
    ''' start hidden.
    ''' </summary>
    Friend WithEvents pctTela As System.Windows.Forms.PictureBox
    Friend WithEvents cmdativaconsole As System.Windows.Forms.Button
    Friend WithEvents text1 As System.Windows.Forms.TextBox
    Friend WithEvents chkftecla As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' It is placed at y 548, directly under the 548-pixel-high picture boxes, and fills the bottom
    ''' strip of the 571-pixel-high client area.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Its design-time text is a placeholder showing a 1:10 grade scale and xx,xx as the
    ''' coordinate.
    ''' </summary>
    Friend WithEvents lblcoordenada As System.Windows.Forms.Label
    Friend WithEvents chkgrade As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Unlike the other timers this one is Public, so code outside this form can reach it.
    ''' </summary>
    Public WithEvents Timer2 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Timer_Digital and Timer_analog both start disabled with a 50 ms interval, like Timer2.
    ''' </summary>
    Friend WithEvents Timer_Digital As System.Windows.Forms.Timer
    Friend WithEvents Timer_analog As System.Windows.Forms.Timer
    ''' <summary>
    ''' This has the same bounds as pctTela and is added to Controls before it, so it sits above the
    ''' drawing area. Its Transparent BackColor shows the form behind it, not pctTela.
    ''' </summary>
    Friend WithEvents pctgrade As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' pctclaro and pctescuro start hidden and were added to Controls last, so they lie beneath
    ''' pctTela when shown.
    ''' </summary>
    Friend WithEvents pctclaro As System.Windows.Forms.PictureBox
    Friend WithEvents pctescuro As System.Windows.Forms.PictureBox
    Friend WithEvents lblclicado As System.Windows.Forms.Label
    ''' <summary>
    ''' It starts hidden, like chkftecla, text1, txtaux, Txtconcat and cmdativaconsole.
    ''' </summary>
    Friend WithEvents Chkvapara As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A Windows Forms timer cannot really tick every 1 ms, so its actual period is coarser than
    ''' this interval.
    ''' </summary>
    Friend WithEvents Timer_vapara As System.Windows.Forms.Timer
End Class
