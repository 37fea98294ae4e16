''' <summary>
''' Gathers helpers shared across the program: drawing a form border, dragging a form with the
''' mouse, a weekday-and-holiday label, a CSV error log, SMTP mail and a file download.
''' GeraLinhaErroCSV calls PegaDiaDaSemana for each new log row and keeps ErrosArmazenadosStr as an
''' in-memory record of rows already written, so a repeated error is logged once per run. The drag
''' pair shares PodeMover and MouseDownX/MouseDownY, so BarraMouseDown must run on the button press
''' before BarraMouseMove can move the form.
''' </summary>
Module Module1
    Public ErrosArmazenadosStr As String = Nothing
    Public Sub Line(Form As Form, RGBVermelho As Long, RGBVerde As Long, RGBAzul As Long)

        ' CreateGraphics draws straight onto the form surface, so the border is not kept when the
        ' form repaints and must be drawn again to stay visible.
        Dim GP As Drawing.Graphics = Form.CreateGraphics
        ' Each of the three Long channels goes to Color.FromArgb and must be within 0 to 255; the
        ' pen is 2 pixels wide.
        Dim Pen As New Drawing.Pen(Drawing.Color.FromArgb(RGBVermelho, RGBVerde, RGBAzul), 2)
        Dim Rectangle As New Rectangle(0, 0, Form.Width, 100)

        With GP
            ' Edges use Form.Width and Form.Height, the outer size of the form, so on a 300x200
            ' form the bottom line runs from (0,200) to (300,200).
            .DrawLine(Pen, 0, Form.Height, Rectangle.Width, Form.Height) 'Inferior.
            .DrawLine(Pen, 0, 0, 0, Form.Height) 'Lateral esquerda.
            .DrawLine(Pen, Form.Width, 0, Form.Width, Form.Height) 'Lateral direita.
            .DrawLine(Pen, 0, 0, Rectangle.Width, 0) 'Topo.

            .Save()
        End With
        ' Both objects are created on every call, so both are disposed here to release their
        ' drawing resources.
        Pen.Dispose()
        GP.Dispose()

    End Sub

    ''' <summary>
    ''' Returns text such as "Dia da semana: Segunda-Feira" plus one extra line for each matching
    ''' holiday, or Nothing when Data is not a date.
    ''' </summary>
    Public Function PegaDiaDaSemana(Data As String, SemTextoDiaDaSemana As Boolean) As String
        PegaDiaDaSemana = Nothing
        Dim Conteudo1 As String = String.Empty

        ' With Resume Next, a failing conversion skips only that step, and the text built so far
        ' is still returned.
        On Error Resume Next

        If IsDate(Data) = False Then Exit Function

        ' CDate parses with the current culture, while the holiday checks below compare text as
        ' day first, so both agree only when Data is written as dd/MM/yyyy.
        Select Case CDate(Data).DayOfWeek
            Case DayOfWeek.Sunday
                Conteudo1 = "Dia da semana: Domingo"
            Case DayOfWeek.Monday
                Conteudo1 = "Dia da semana: Segunda-Feira"
            Case DayOfWeek.Tuesday
                Conteudo1 = "Dia da semana: Terça-Feira"
            Case DayOfWeek.Wednesday
                Conteudo1 = "Dia da semana: Quarta-Feira"
            Case DayOfWeek.Thursday
                Conteudo1 = "Dia da semana: Quinta-Feira"
            Case DayOfWeek.Friday
                Conteudo1 = "Dia da semana: Sexta-feira"
            Case DayOfWeek.Saturday
                Conteudo1 = "Dia da semana: Sábado"
        End Select

        ' The first five characters, as "dd/MM", match fixed holidays in any year; "25/12/2023"
        ' gives "25/12" and adds the Natal line.
        Select Case Left(Data, 5)
            Case "31/12" 'Véspera de Ano Novo.
                Conteudo1 &= vbCrLf & "Véspera de Ano Novo."

            Case "01/01" 'Ano Novo.
                Conteudo1 &= vbCrLf & "Feriado - Ano Novo."

            Case "12/10" 'Nossa Senhora de Aparecida.
                Conteudo1 &= vbCrLf & "Feriado católico - Nossa Senhora de Aparecida."

            Case "15/11" 'Proclamação da República.
                Conteudo1 &= vbCrLf & "Feriado - Proclamação da República."

            Case "02/11" 'Finados.
                Conteudo1 &= vbCrLf & "Feriado católico - Finados."

            Case "20/11" 'Consciência negra municipal.
                Conteudo1 &= vbCrLf & "Feriado municipal - Consciência negra."

            Case "25/01" ' Aniversario de São paulo.
                Conteudo1 &= vbCrLf & "Feriado municipal - Aniversário de São Paulo."

            Case "09/07" ' Revolução de 1932 Municipal.
                Conteudo1 &= vbCrLf & "Feriado municipal - Revolução constitucionalista de 1932."

            Case "21/04" 'Tiradentes.
                Conteudo1 &= vbCrLf & "Feriado - Tiradentes."

            Case "07/09" 'Independência.
                Conteudo1 &= vbCrLf & "Feriado - Independência do Brasil."

            Case "01/05" 'Dia do trabalho.
                Conteudo1 &= vbCrLf & "Feriado - Dia do trabalho."

            Case "24/12" 'Véspera de natal.
                Conteudo1 &= vbCrLf & "Véspera de Natal."

            Case "25/12" 'Natal.
                Conteudo1 &= vbCrLf & "Feriado - Natal."
        End Select

        ' Movable feasts change each year, so the whole string must equal one listed date; years
        ' not listed get no such line.
        Select Case Data
            'Carnaval.
            Case "27/02/2017", "28/02/2017", "01/03/2017", "12/02/2018", "13/02/2018", "14/02/2018", "04/03/2019", "05/03/2019", "06/03/2019", "24/02/2020", "25/02/2020", "26/02/2020", "15/02/2021", "16/02/2021", "17/02/2021", "28/02/2022", "01/03/2022", "02/03/2022", "20/02/2023", "21/02/2023", "22/02/2023", "12/02/2024", "13/02/2024", "14/02/2024"
                Conteudo1 &= vbCrLf & " Periódo do Carnaval."

            'Sexta feira santa.
            Case "14/04/2017", "30/03/2018", "19/04/2019", "10/04/2020", "02/04/2021", "15/04/2022", "07/04/2023", "29/03/2024"
                Conteudo1 &= vbCrLf & " Feriado católico - Sexta feira da paixão."

            'Corpus Christi.
            Case "15/06/2017", "31/05/2018", "20/06/2019", "11/06/2020", "03/06/2021", "16/06/2022", "08/06/2023", "30/05/2024"
                Conteudo1 &= vbCrLf & " Feriado católico - Corpus Christi."

            'Pascoa.
            Case "16/04/2017", "01/04/2018", "21/04/2019", "12/04/2020", "04/04/2021", "17/04/2022", "09/04/2023", "31/03/2024"
                Conteudo1 &= vbCrLf & " Feriado católico - Pascoa."
        End Select

        ' Removing the label leaves only the weekday name, such as "Domingo", followed by any
        ' holiday lines.
        If SemTextoDiaDaSemana = True Then Conteudo1 = Replace(Conteudo1, "Dia da semana: ", String.Empty)
        Return Conteudo1
    End Function

    ''' <summary>
    ''' Appends one semicolon-separated row to CS.csv next to the executable, and ';' inside any
    ''' text field is replaced with '_' so columns stay aligned.
    ''' </summary>
    Public Sub GeraLinhaErroCSV(Conteúdo As String, ErroNumber As String, ErroString As String, ArquivoEmExecução As String, NomeDaProcedureAtual As String)
        ' Every exception is swallowed so that writing the log never interrupts the caller.
        Try
            ' The header row is written only when the file does not exist yet.
            If IO.File.Exists(Application.StartupPath & "\CS.csv") = False Then
                IO.File.AppendAllText(Application.StartupPath & "\CS.csv", "Data;Hora;Dia da semana;:;Procedure;Número do erro (9999-? não é automático);Descrição do erro (sistema);Descrição do erro" & vbCrLf, System.Text.Encoding.Default)
            End If

            ' The key leaves out date and time, so the same error from the same procedure is
            ' written once per run; InStr gives 0 while ErrosArmazenadosStr is still Nothing, so
            ' the first error is written.
            If InStr(ErrosArmazenadosStr, Replace(ArquivoEmExecução, ";", "_") & ";" & NomeDaProcedureAtual & ";" & ErroNumber & ";" & Replace(ErroString, ";", "_") & ";" & Replace(Conteúdo, ";", "_")) >= 1 Then
                'Existe.
            Else 'Não existe.
                ' The weekday column comes from PegaDiaDaSemana on today's date in dd/MM/yyyy with
                ' the label removed.
                IO.File.AppendAllText(Application.StartupPath & "\CS.csv", Date.Now.ToString("yyyy/MM/dd") & ";" & Date.Now.ToString("HH:mm:ss") & ";" & PegaDiaDaSemana(Date.Now.ToString("dd/MM/yyyy"), True) & ";" & Replace(ArquivoEmExecução, ";", "_") & ";" & NomeDaProcedureAtual & ";" & ErroNumber & ";" & Replace(ErroString, ";", "_") & ";" & Replace(Conteúdo, ";", "_") & vbCrLf, System.Text.Encoding.Default)
                ' The key is recorded only after the write, so later calls with the same key skip
                ' the file.
                ErrosArmazenadosStr &= Replace(ArquivoEmExecução, ";", "_") & ";" & NomeDaProcedureAtual & ";" & ErroNumber & ";" & Replace(ErroString, ";", "_") & ";" & Replace(Conteúdo, ";", "_") & vbCrLf
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Sends one message through SMTP using the credentials and settings passed in; any failure
    ''' shows the message box "Erro" instead of reaching the caller.
    ''' </summary>
    Public Sub EnviarEmailComAnexo(PortaSmt As Long,
                                   E_mailUsadoParaEnvio As String,
                                   SenhaDoE_mailUsadoParaEnvio As String,
                                   HabilitaSSL As Boolean,
                                   HostSmtp As String,
                                   E_mailRemetente As String,
                                   E_mailDestinatário As String,
                                   E_mailAssunto As String,
                                   E_mailCorpoDaMSG As String,
                                   ÉHtml As Boolean,
                                   Anexos As String)
        Try
            Dim SmtpServer As New System.Net.Mail.SmtpClient
            Dim Mail As New System.Net.Mail.MailMessage
            Dim Anexo As System.Net.Mail.Attachment

            ' An empty Anexos becomes the default XML path, and that path is treated as meaning no
            ' attachment.
            If Anexos = Nothing Then Anexos = Application.StartupPath & "\Central de suporte.xml"
            If Anexos <> Application.StartupPath & "\Central de suporte.xml" Then
                Anexo = New System.Net.Mail.Attachment(Anexos)
                ' The attachment name is set to the full path as given.
                Anexo.Name = Anexos
            End If

            SmtpServer.UseDefaultCredentials = False
            SmtpServer.Credentials = New Net.NetworkCredential(E_mailUsadoParaEnvio, SenhaDoE_mailUsadoParaEnvio)
            SmtpServer.Port = PortaSmt
            SmtpServer.EnableSsl = HabilitaSSL
            SmtpServer.Host = HostSmtp
            Mail = New System.Net.Mail.MailMessage()
            Mail.From = New Net.Mail.MailAddress(E_mailRemetente)

            ' Recipients are separated by ';', and each must be a valid address or MailAddress
            ' throws and nothing is sent.
            For Each Destinatario As String In E_mailDestinatário.Split(New Char() {";"c})
                Mail.To.Add(New Net.Mail.MailAddress(Destinatario))
            Next

            Mail.Subject = E_mailAssunto
            Mail.Body = E_mailCorpoDaMSG
            Mail.IsBodyHtml = ÉHtml

            ' The same path comparison as above decides whether the attachment is added.
            If Anexos <> Application.StartupPath & "\Central de suporte.xml" Then Mail.Attachments.Add(Anexo)
            SmtpServer.Send(Mail)
        Catch
            MsgBox("Erro")
        End Try
    End Sub

    '''Arrastar formulário - Começo.
    Public PodeMover As Boolean
    ''' <summary>
    ''' The press point, kept as the fixed offset for the drag.
    ''' </summary>
    Public MouseDownX, MouseDownY As Integer
    ''' <summary>
    ''' Arms dragging and records the press point; note the parameter order is Y then X.
    ''' </summary>
    Public Sub BarraMouseDown(Y As Long, X As Long, Frm As Form)
        On Error Resume Next

        If PodeMover = False Then
            PodeMover = True
        End If

        If MouseDownX <> X Then MouseDownX = X
        If MouseDownY <> Y Then MouseDownY = Y

    End Sub

    ''' <summary>
    ''' Moves the form only while the left button is held after a press was recorded; pressed at
    ''' X=10 and moved to X=25 shifts the form 15 pixels right.
    ''' </summary>
    Public Sub BarraMouseMove(Y As Long, X As Long, Frm As Form, Botão As Integer)
        On Error Resume Next

        ' Moving by the offset from the press point keeps the grabbed spot under the cursor.
        If Botão = MouseButtons.Left And PodeMover = True Then
            Frm.Left += X - MouseDownX
            Frm.Top += Y - MouseDownY
        End If
    End Sub
    '''Arrastar formulário - Fim.

    Private Declare Function URLDownloadToFile Lib "urlmon" _
         Alias "URLDownloadToFileA" _
            (ByVal pCaller As IntPtr, _
         ByVal szURL As String, _
         ByVal szFileName As String, _
         ByVal dwReserved As Integer, _
         ByVal lpfnCB As IntPtr) As Integer

    ''' <summary>
    ''' URLDownloadToFile returns 0 on success.
    ''' </summary>
    Private Const ERROR_SUCCESS As Long = 0&
    Private Const BINDF_GETNEWESTVERSION As Long = &H10
    Private Const INTERNET_FLAG_RELOAD As Long = &H80000000

    ''' <summary>
    ''' Returns True only when the download call reports 0, with the file saved at sLocalFile; the
    ''' call waits until the download ends.
    ''' </summary>
    Public Function DownloadFile(sSourceUrl As String, sLocalFile As String) As Boolean
        DownloadFile = (URLDownloadToFile(IntPtr.Zero, sSourceUrl, sLocalFile, _
           BINDF_GETNEWESTVERSION, IntPtr.Zero) = ERROR_SUCCESS)
    End Function
End Module
