Public Class frmPrincipal
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If System.IO.Directory.Exists(txtDiretorio.Text) = False Then
            MsgBox("Diretório do sistema é inválido !")
            txtDiretorio.Focus()
            Exit Sub
        End If

        If System.IO.File.Exists(txtBanco.Text) = False Then
            MsgBox("Arquivo de banco de dados é inválido !")
            txtBanco.Focus()
            Exit Sub
        End If

        If System.IO.Directory.Exists(txtFirebird.Text) = False Then
            MsgBox("Diretório da pasta Bin do Firebird é inválido !")
            txtFirebird.Focus()
            Exit Sub
        End If

        'Adiciona o local do Firebird ao PATH daquela sessão
        Dim ambiente As String = System.Environment.GetEnvironmentVariable("Path")
        ' Only this process's Path changes; the cmd.exe started in bancoOnLine inherits it, which
        ' is how it finds GFIX. Each click appends the folder again.
        System.Environment.SetEnvironmentVariable("Path", ambiente + ";" + txtFirebird.Text)

        'Gera o nome do Arquivo da cópia de segurança
        ' The short date follows the current culture and may contain "/", which would be read as a
        ' folder separator, so the date's own "/" become "-". For example, dd/MM/yyyy becomes dd-MM-yyyy.
        Dim Sufixo As String = ".BKP." + DateAndTime.Now.ToShortDateString.Replace("/", "-")
        Dim NomeArquivo As String = txtBanco.Text.Replace(".GDB", Sufixo)
        ' The ".GDB" match is case-sensitive. When it is absent, nothing was replaced, so the
        ' suffix is appended to the full name instead.
        If NomeArquivo = txtBanco.Text Then
            NomeArquivo = txtBanco.Text + Sufixo
        End If

        'Verifica se já existe arquivo de cópia de segurança para o dia atual
        If System.IO.File.Exists(NomeArquivo) Then

            'Solicita confirmação para apagar e fazer a backup do Banco
            Dim titulo As String, opcoes As MsgBoxStyle
            Dim mensagem As String
            Dim resposta As MsgBoxResult

            ' Define os argumentos
            opcoes = MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2
            titulo = "Cópia de Banco de Dados"

            ' Compoê a mensagem
            mensagem = "Já existe uma cópia desse banco de dados para hoje." & ControlChars.NewLine
            mensagem = mensagem & "Deseja excluir e substituir?"
            ' Exibe uma caixa de mensagem e coleta sua respectiva resposta
            resposta = MsgBox(mensagem, opcoes, titulo)

            ' When the answer is No, no copy is made, but the database is still brought online and
            ' the flag is still written.
            If resposta = vbYes Then
                System.IO.File.Delete(NomeArquivo)
                ' File.Copy without overwrite fails on an existing target, so the old copy is
                ' deleted first.
                System.IO.File.Copy(txtBanco.Text, NomeArquivo)
            End If
        Else
            System.IO.File.Copy(txtBanco.Text, NomeArquivo)
        End If

        'Manda ONLine o banco para uso novamente
        If Not bancoOnLine() Then Exit Sub

        ' This runs only when bancoOnLine succeeded. Close releases the handle of the empty file.
        System.IO.File.Create(txtDiretorio.Text.Trim() + "\ForceUpdateBanco.sys").Close()
    End Sub

    ''' <summary>
    ''' Sends the GFIX online command through cmd.exe and reports any failure in a message box.
    ''' Returns whether the command succeeded.
    ''' </summary>
    Private Function bancoOnLine() As Boolean
        Try
            Dim myProcess As New Process()

            myProcess.StartInfo.FileName = "cmd.exe"
            myProcess.StartInfo.UseShellExecute = False
            myProcess.StartInfo.CreateNoWindow = False
            myProcess.StartInfo.RedirectStandardOutput = True
            myProcess.StartInfo.RedirectStandardInput = True
            myProcess.StartInfo.RedirectStandardError = True

            myProcess.Start()

            Dim myStreamWriter As System.IO.StreamWriter = myProcess.StandardInput

            myStreamWriter.WriteLine("GFIX -user " & My.Settings.Usuario & " -pass " & My.Settings.Senha & " -online """ & txtBanco.Text.Trim() & """")
            ' Closing standard input lets cmd.exe exit after the command, so ReadToEnd below can
            ' return.
            myStreamWriter.Close()

            Dim mystrOutput As String = myProcess.StandardOutput.ReadToEnd()
            ' GFIX and cmd.exe report their errors on standard error.
            Dim mystrErro As String = myProcess.StandardError.ReadToEnd()
            myProcess.WaitForExit()
            myProcess.Close()

            If mystrErro <> "" Then
                MsgBox("Erro ao colocar o banco OnLine: " & mystrErro)
                Return False
            End If
            Return True
        Catch e As Exception
            MsgBox("Erro ao colocar o banco OnLine: " & e.Message)
            Return False
        End Try
    End Function

    Private Sub btnBanco_Click(sender As Object, e As EventArgs) Handles btnBanco.Click
        If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtBanco.Text = OpenFileDialog.FileName
        End If
    End Sub

    Private Sub btnSistema_Click(sender As Object, e As EventArgs) Handles btnSistema.Click
        If fbdDirectory.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtDiretorio.Text = fbdDirectory.SelectedPath
        End If
    End Sub

    Private Sub btnFirebird_Click(sender As Object, e As EventArgs) Handles btnFirebird.Click
        If fbdDirectory.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtFirebird.Text = fbdDirectory.SelectedPath
        End If
    End Sub

    Private Sub frmPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Firebird Shutdown 2.01"
    End Sub
End Class
