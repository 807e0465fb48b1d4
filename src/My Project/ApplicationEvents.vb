Namespace My
    ' Os seguintes eventos estão disponíveis para MyApplication:
    ' Startup: Gerado quando o aplicativo é iniciado, antes de o formulário de inicialização ser criado.
    Partial Friend Class MyApplication

        ''' <summary>
        ''' A file path given as the first argument is opened by FrmINTERS_Load: it is split here into
        ''' unidade (the drive, "C:" or empty), diretorio (the folders, ending in a separator) and
        ''' nomearq (the file name).
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            If e.CommandLine.Count = 0 Then Exit Sub
            parametro = e.CommandLine(0)
            Dim barra As Integer = Math.Max(parametro.LastIndexOf("\"), parametro.LastIndexOf("/"))
            unidade = ""
            If parametro.Length > 1 AndAlso parametro.Substring(1, 1) = ":" Then unidade = parametro.Substring(0, 2)
            diretorio = parametro.Substring(unidade.Length, barra + 1 - unidade.Length)
            nomearq = parametro.Substring(barra + 1)
            flagabrir = True
        End Sub

    End Class
End Namespace
