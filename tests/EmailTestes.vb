Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Central_de_suporte

''' <summary>
''' Checks the program's mail sending end to end by reading the files that the local mail server
''' writes into stubs/mail/new. Recebidas lists that folder, runs the sending action under Mensagens
''' so that the expected message boxes are compared, and then returns only the files that appeared
''' in the meantime, so each test sees just its own messages. The tests send mail both through the
''' main window's button and by calling EnviarEmailComAnexo directly.
''' </summary>
Public Class EmailTestes
    ' Runs Envio, checks the message boxes that it shows, and returns the raw text of each message
    ' that the SMTP stand-in kept meanwhile.
    Function Recebidas(Envio As Action, ParamArray Avisos As String()) As List(Of String)
        Dim Caixa = Path.Combine(PastaStubs, "mail", "new")
        ' The listing is taken before Envio runs, and Except later removes those files, so
        ' messages left by earlier tests are ignored.
        Dim Antes = Directory.GetFiles(Caixa)
        ' Avisos holds the expected box texts in order; when none are given, the action must show
        ' no box at all.
        Assert.Equal(Avisos, Mensagens(Envio))
        Return Directory.GetFiles(Caixa).Except(Antes).Select(Function(Arquivo) File.ReadAllText(Arquivo)).ToList()
    End Function

    <Fact>
    Sub RelatórioChegaAoServidor()
        Using Janela As New Principal
            Dim Mensagens = Recebidas(Sub() Dispara(Janela.Button1, "Click", EventArgs.Empty))
            Dim Ontem = Date.Now.AddDays(-1)
            Assert.Single(Mensagens)
            Assert.Contains(vbLf & "From: nornerel@quamefen.com" & vbLf, Mensagens(0))
            Assert.Contains(vbLf & "To: nornerel@quamefen.com, nornerelo@quamefen.com, nornerel@quamefen.com, nornerel@quamefen.com" & vbLf, Mensagens(0))
            Assert.Contains(vbLf & "Content-Type: text/html;", Mensagens(0))
            ' Mono writes the subject as one =?utf-8?Q?...?= word.
            Dim Assunto = Regex.Match(Mensagens(0), "^Subject: =\?utf-8\?Q\?(.*)\?=$", RegexOptions.Multiline).Groups(1).Value
            ' Each =XX escape becomes the character with that byte value, so =C3=B3 becomes two
            ' characters; the next step turns them back into bytes and reads those bytes as UTF-8,
            ' which gives ó.
            Assunto = Regex.Replace(Assunto, "=([0-9A-F]{2})", Function(Código) ChrW(Convert.ToInt32(Código.Groups(1).Value, 16)))
            ' The expected subject is built from yesterday's date in yyyy-MM-dd form and from
            ' PegaDiaDaSemana for that same day.
            Assert.Equal("CC Servidor - Relatório " & Format(Ontem, "yyyy-MM-dd") & " - " & PegaDiaDaSemana(Format(Ontem, "dd/MM/yyyy"), False),
                         Encoding.UTF8.GetString(Encoding.GetEncoding(28591).GetBytes(Assunto)))
        End Using
    End Sub

    <Fact>
    Sub AnexoSegueNaMensagemEEndereçoVazioNãoEnviaNada()
        Dim Anexo = Path.Combine(Application.StartupPath, "anexo.txt")
        File.WriteAllText(Anexo, "Conteúdo do anexo")
        Dim Mensagens = Recebidas(Sub() EnviarEmailComAnexo(587, "a@teste.local", "senha", True, "localhost", "a@teste.local", "b@teste.local", "Assunto", "Corpo", False, Anexo))
        Assert.Single(Mensagens)
        ' The attachment header must carry the full path exactly as it was passed in, not just the
        ' file name.
        Assert.Contains("content-disposition: attachment; filename=""" & Anexo & """", Mensagens(0))
        Assert.Contains(Convert.ToBase64String(File.ReadAllBytes(Anexo)), Mensagens(0))
        ' A trailing semicolon in the recipient list must make the call show one "Erro" box and
        ' write no message.
        Assert.Empty(Recebidas(Sub() EnviarEmailComAnexo(587, "a@teste.local", "senha", True, "localhost", "a@teste.local", "b@teste.local;", "Assunto", "Corpo", False, Anexo), "Erro"))
    End Sub
End Class
