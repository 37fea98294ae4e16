' A main window lays out three equal panels and a column of menu labels, then shows either a web
' page or a picture to the right of the first panel, depending on which label is clicked. On load
' it arranges the layout, opens the start page, and shows the text of a file under the SYS folder
' beside the executable in an error dialog if that file exists. The spacing fields are shared by
' TelaInicial and BotãoSugestões, so both place content at the same position. A button builds an
' HTML body and passes it to EnviarEmailComAnexo, and another label click downloads a text and
' shows it before opening a page.
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Public Class Principal
    ''' <summary>
    ''' Gap in pixels between the form edges and each panel, used four times across the width: left
    ''' edge, two gaps and right edge.
    ''' </summary>
    Dim SeparadorTela As Long = 10
    Dim DistânciaEntreTextos As Long = 10
    ''' <summary>
    ''' Serves both as the left indent of every label and as the Top of the first label.
    ''' </summary>
    Dim DistânciaDeParagrafoDoMenu As Long = 12
    ''' <summary>
    ''' Only read and shown during Load.
    ''' </summary>
    Dim ConteúdoRelatório As String

    Private Sub Principal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TelaInicial()

        ' Any read error is swallowed by the empty Catch, so the form still opens.
        Try
            If File.Exists(Application.StartupPath & "\SYS\SUPO.TXT") Then
                ConteúdoRelatório = File.ReadAllText(Application.StartupPath & "\SYS\SUPO.TXT")
                MessageBox.Show(ConteúdoRelatório, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Order matters. Each label's Top is computed from the label above it, so Label1 must be
    ''' placed first.
    ''' </summary>
    Sub TelaInicial()
        Width = 802
        Height = 450
        Panel1.Top = 43
        Panel2.Top = 43
        Panel3.Top = 43
        Panel1.Height = 395
        Panel2.Height = 395
        Panel3.Height = 395
        ' With Width 802, (802 - 40) / 3 gives 254 per panel. That puts Panel1 at Left 10, Panel2
        ' at 274 and Panel3 at 538, ending 10 pixels before the form edge.
        Panel1.Width = (Width - (SeparadorTela * 4)) / 3
        Panel2.Width = (Width - (SeparadorTela * 4)) / 3
        Panel3.Width = (Width - (SeparadorTela * 4)) / 3
        Panel1.Left = SeparadorTela
        Panel2.Left = Panel1.Left + Panel1.Width + SeparadorTela
        Panel3.Left = Panel2.Left + Panel2.Width + SeparadorTela
        Label1.Left = DistânciaDeParagrafoDoMenu
        Label2.Left = DistânciaDeParagrafoDoMenu
        Label3.Left = DistânciaDeParagrafoDoMenu
        Label4.Left = DistânciaDeParagrafoDoMenu
        Label5.Left = DistânciaDeParagrafoDoMenu
        Label6.Left = DistânciaDeParagrafoDoMenu
        Label7.Left = DistânciaDeParagrafoDoMenu
        Label8.Left = DistânciaDeParagrafoDoMenu
        Label9.Left = DistânciaDeParagrafoDoMenu
        Label1.Top = DistânciaDeParagrafoDoMenu
        ' For example, if Label1 is 20 pixels high, Label2.Top is 12 + 20 + 10 = 42.
        Label2.Top = Label1.Top + Label1.Height + DistânciaEntreTextos
        Label3.Top = Label2.Top + Label2.Height + DistânciaEntreTextos
        Label4.Top = Label3.Top + Label3.Height + DistânciaEntreTextos
        Label5.Top = Label4.Top + Label4.Height + DistânciaEntreTextos
        Label6.Top = Label5.Top + Label5.Height + DistânciaEntreTextos
        Label7.Top = Label6.Top + Label6.Height + DistânciaEntreTextos
        Label8.Top = Label7.Top + Label7.Height + DistânciaEntreTextos
        Label9.Top = Label8.Top + Label8.Height + DistânciaEntreTextos
        Panel2.Visible = False
        Panel3.Visible = False
        WebBrowser1.Top = Panel1.Top
        WebBrowser1.Height = Panel1.Height
        ' The browser takes Panel2's Left of 274 and reuses Panel1's Top and Height, so it covers
        ' the slot of the hidden Panel2.
        WebBrowser1.Left = Panel1.Left + Panel1.Width + SeparadorTela
        ' Handles pending window messages, such as repaints of the new layout, before BotãoInicio
        ' starts navigating.
        Application.DoEvents()
        BotãoInicio()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        EmailRelatório()
    End Sub

    Sub EmailRelatório()
        Dim Mensagem As String = "<!DOCTYPE html>" & vbCrLf
        Mensagem += "<html lang = ""pt-br"" >" & vbCrLf
        Mensagem += "<head>" & vbCrLf
        Mensagem += "<link href=""https://quamefen.com/app/assets/bootstrap/css/bootstrap.min.css"" rel=""stylesheet"">" & vbCrLf
        Mensagem += "</head>" & vbCrLf
        Mensagem += "<body>" & vbCrLf
        Mensagem += "<Style>" & vbCrLf
        Mensagem += "thead {" & vbCrLf
        Mensagem += "background-color: rgb(214,241,215);" & vbCrLf
        Mensagem += "}" & vbCrLf
        Mensagem += "th {" & vbCrLf
        Mensagem += "font-family: Calibri, Arial, Helvetica, sans-serif;" & vbCrLf
        Mensagem += "text-align:center;" & vbCrLf
        Mensagem += "color: rgb(60,60,60);" & vbCrLf
        Mensagem += "}" & vbCrLf
        Mensagem += "td {" & vbCrLf
        Mensagem += "font-family: Calibri, Arial, Helvetica, sans-serif;" & vbCrLf
        Mensagem += "text-align:center;" & vbCrLf
        Mensagem += "word-break: break-all;" & vbCrLf
        Mensagem += "color: rgb(60,60,60);" & vbCrLf
        Mensagem += "}" & vbCrLf
        Mensagem += "body {" & vbCrLf
        Mensagem += "}" & vbCrLf
        Mensagem += "</Style>" & vbCrLf
        Mensagem += "<p =""Suporte""> Solicitação de suporte nº</p>"
        Mensagem += vbCrLf & "</body>" & vbCrLf & "</html>"
        ' The subject uses the day before the current date, formatted once as year-month-day and
        ' once as day/month/year for PegaDiaDaSemana. The recipients are passed as one
        ' semicolon-separated string.
        EnviarEmailComAnexo(587, "nornerel@quamefen.com", "SMTP_PASSWORD", True, My.Settings.HostSmtp, "nornerel@quamefen.com", "nornerel@quamefen.com;nornerelo@quamefen.com;nornerel@quamefen.com;nornerel@quamefen.com", "CC Servidor - Relatório " & Format(Date.Now.AddDays(-1), "yyyy-MM-dd") & " - " & PegaDiaDaSemana(Format(Date.Now.AddDays(-1), "dd/MM/yyyy"), False), Mensagem, True, "")
    End Sub


    ''' <summary>
    ''' Forwards the cursor position, Y first, with this form to BarraMouseDown; MouseMove does the
    ''' same and also passes the pressed button.
    ''' </summary>
    Private Sub LabelFrmTítulo_MouseDown(sender As Object, e As MouseEventArgs) Handles LabelFrmTítulo.MouseDown
        BarraMouseDown(e.Y, e.X, Me)
    End Sub
    Private Sub LabelFrmTítulo_MouseMove(sender As Object, e As MouseEventArgs) Handles LabelFrmTítulo.MouseMove
        BarraMouseMove(e.Y, e.X, Me, e.Button)
    End Sub

    ''' <summary>
    ''' End stops the process at once, without raising the form's closing events.
    ''' </summary>
    Private Sub LblFrmFechar_Click(sender As Object, e As EventArgs) Handles LblFrmFechar.Click
        End
    End Sub

    ''' <summary>
    ''' Runs on every repaint, so whatever Line draws on the form is redrawn each time.
    ''' </summary>
    Private Sub Principal_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Line(Me, 24, 83, 148)
    End Sub
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        BotãoInicio()
    End Sub
    ''' <summary>
    ''' Each navigation routine follows the same steps: show the browser, suppress script error
    ''' dialogs from the page, navigate, and hide PictureBox1. BotãoSugestões does the reverse.
    ''' </summary>
    Sub BotãoInicio()
        WebBrowser1.Visible = True
        WebBrowser1.ScriptErrorsSuppressed = True
        WebBrowser1.Navigate("https://www.uol.com.br")
        PictureBox1.Visible = False
    End Sub
    Sub BotãoNovidades()
        WebBrowser1.Visible = True
        WebBrowser1.ScriptErrorsSuppressed = True
        WebBrowser1.Navigate("https://www.ig.com.br")
        PictureBox1.Visible = False
    End Sub
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        Dim cliente As New System.Net.WebClient
        ' The text is saved as pas.pas beside the executable, shown, and then deleted before the
        ' news page opens. When it can't be downloaded, the news page opens without it.
        Try
            cliente.DownloadFile(My.Settings.EndereçoNovidades, Application.StartupPath & "\pas.pas")
            Dim Texto As String = File.ReadAllText(Application.StartupPath & "\pas.pas")
            MessageBox.Show(Texto, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The delete runs only if the read and the dialog succeed. An exception there leaves
            ' pas.pas on disk.
            File.Delete(Application.StartupPath & "\pas.pas")
        Catch
        End Try
        BotãoNovidades()
    End Sub
    ''' <summary>
    ''' Builds the result by appending to the function's implicit return variable, one character at
    ''' a time, using the 1-based Mid.
    ''' </summary>
    Function CriptoGrafa(Texto As String) As String
        ' Len returns 0 for Nothing, so a Nothing argument also yields Nothing.
        Dim Tamanho As Long = Len(Texto)
        For i = 1 To Tamanho
            ' Not on a Byte gives 255 minus the code, so "A" (65) becomes 190, and applying the
            ' function twice gives back the original text. A character whose Asc code is above 255
            ' makes CByte throw an OverflowException.
            ' For empty input the loop never runs and the function returns Nothing, not an empty
            ' string.
            CriptoGrafa += Chr(Not CByte(Asc(Mid(Texto, i, 1))))
        Next
    End Function

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        BotãoSugestões()
    End Sub
    Sub BotãoSugestões()
        WebBrowser1.Visible = False
        ' The picture replaces the browser in the same slot: Top 43, Left 274.
        PictureBox1.Visible = True
        PictureBox1.Top = Panel1.Top
        PictureBox1.Left = Panel1.Left + Panel1.Width + SeparadorTela
    End Sub

    ''' <summary>
    ''' Reached from Label8, while BotãoComprar below is reached from Label7; both follow the same
    ''' pattern as BotãoInicio.
    ''' </summary>
    Sub BotãoAcordoDeLicença()
        WebBrowser1.Visible = True
        WebBrowser1.ScriptErrorsSuppressed = True
        WebBrowser1.Navigate("https://quamefen.com/sobre-nos/politica/")
        PictureBox1.Visible = False
    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        BotãoAcordoDeLicença()
    End Sub

    Sub BotãoComprar()
        WebBrowser1.Visible = True
        WebBrowser1.ScriptErrorsSuppressed = True
        WebBrowser1.Navigate("https://quamefen.com/comprar/")
        PictureBox1.Visible = False
    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
        BotãoComprar()
    End Sub
End Class
