''' <summary>
''' Runs the VBScript typed into txtcomando through one script engine each time btnexecutar is
''' clicked, showing any script error in a message box.
''' </summary>
Public Class frmtestes

    Dim result
    ''' <summary>
    ''' Created once with the form and reused by every click.
    ''' </summary>
    Dim ScriptEngine As New MSScriptControl.ScriptControl
    Dim codigo As String
    Dim b As Integer

    Private Sub btnexecutar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexecutar.Click
        ' Set on each click, before the statement runs.
        ScriptEngine.Language = "VBScript"
        ' Script errors come back from this call as exceptions, shown in a message box.
        Try
            ScriptEngine.ExecuteStatement(txtcomando.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmtestes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub calculo()
        MsgBox("Fulano")
    End Sub

    Private Sub frmtestes_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
    End Sub
End Class
