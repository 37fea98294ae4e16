Imports System.Drawing
Imports System.IO
Imports Central_de_suporte

''' <summary>
''' Drives the main window Principal inside the test process, raising its controls' events through
''' Dispara and catching its message boxes through Mensagens. The tests check the layout, menu
''' switching, the news download, title dragging and CriptoGrafa. Each test creates its own window
''' inside Using, so the window is disposed even when an assertion fails. OXFechaOPrograma instead
''' starts the built program as a separate mono process and clicks it from outside. Files and
''' settings that a test changes are put back in Finally blocks or deleted afterwards.
''' </summary>
Public Class JanelaTestes
    <Fact>
    Sub AbreAJanelaComOMenuEABordaAzul()
        Using Janela As New Principal
            Janela.Show()
            ' DoEvents lets the shown window finish painting before the screen is sampled below.
            Application.DoEvents()
            Assert.Equal("Ajuda", Janela.Text)
            Assert.Equal(FormBorderStyle.None, Janela.FormBorderStyle)
            Assert.Equal(New Size(802, 450), Janela.Size)
            Assert.Equal("X", Janela.LblFrmFechar.Text)
            Assert.False(Janela.Panel2.Visible Or Janela.Panel3.Visible)
            Assert.Equal(274, Janela.WebBrowser1.Left)
            Dim Rótulos = {Janela.Label1, Janela.Label2, Janela.Label3, Janela.Label4, Janela.Label5, Janela.Label6, Janela.Label7, Janela.Label8, Janela.Label9}
            Assert.Equal(12, Rótulos(0).Top)
            For i = 1 To 8
                ' Each menu label must start 10 pixels below the bottom of the one before it; for
                ' example, if Label1 is at 12 with height h, Label2 must be at 12 + h + 10.
                Assert.Equal(Rótulos(i - 1).Bottom + 10, Rótulos(i).Top)
            Next
            Using Tela As New Bitmap(1, 1)
                ' The pixel is copied from the screen at the window's top-left corner, so the
                ' window must be unobstructed, and that pixel must be the blue border colour.
                Graphics.FromImage(Tela).CopyFromScreen(Janela.Location, Point.Empty, Tela.Size)
                Assert.Equal(Color.FromArgb(24, 83, 148), Tela.GetPixel(0, 0))
            End Using
        End Using
    End Sub

    <Fact>
    Sub MostraORelatórioAntesDaJanela()
        Dim Relatório = Path.Combine(Application.StartupPath, "SYS", "SUPO.TXT")
        Directory.CreateDirectory(Path.GetDirectoryName(Relatório))
        File.WriteAllText(Relatório, "Falha na última execução")
        Try
            Using Janela As New Principal
                ' The report text must appear in a box while Show is still running, and the window
                ' must be visible once the box is closed.
                Assert.Equal({"Falha na última execução"}, Mensagens(Sub() Janela.Show()))
                Assert.True(Janela.Visible)
            End Using
        Finally
            File.Delete(Relatório)
        End Try
    End Sub

    <Fact>
    Sub MenusDePáginaMostramONavegadorESugestõesAImagem()
        Using Janela As New Principal
            Janela.Show()
            For Each Menu In {Janela.Label1, Janela.Label7, Janela.Label8}
                ' Label6 is clicked before each menu, so every menu starts from the image view
                ' that it must replace.
                Dispara(Janela.Label6, "Click", EventArgs.Empty)
                Assert.True(Janela.PictureBox1.Visible)
                Assert.False(Janela.WebBrowser1.Visible)
                Assert.Equal(New Point(274, 43), Janela.PictureBox1.Location)
                Dispara(Menu, "Click", EventArgs.Empty)
                Assert.True(Janela.WebBrowser1.Visible)
                Assert.False(Janela.PictureBox1.Visible)
            Next
        End Using
    End Sub

    <Fact>
    Sub NovidadesMostraOAvisoBaixado()
        Dim Aviso = Path.Combine(Application.StartupPath, "pas.pas")
        Dim Baixado As Boolean
        Using Janela As New Principal
            Janela.Show()
            Dispara(Janela.Label6, "Click", EventArgs.Empty)
            Assert.Equal({File.ReadAllText(Path.Combine(PastaStubs, "web/pas/010665-002004-087626-000625-1007.PAS"))},
                         Mensagens(Sub() Dispara(Janela.Label2, "Click", EventArgs.Empty), Sub() Baixado = File.Exists(Aviso)))
            Assert.True(Baixado)
            Assert.False(File.Exists(Aviso))
            Assert.True(Janela.WebBrowser1.Visible)
            Assert.False(Janela.PictureBox1.Visible)
            ' With no notice to download, no message shows and the news page still opens.
            Dispara(Janela.Label6, "Click", EventArgs.Empty)
            ' Pointing the news address at a file the local server lacks makes the download fail;
            ' Reload in Finally restores the saved settings for later tests.
            Global.Central_de_suporte.My.MySettings.Default("EndereçoNovidades") = "http://127.0.0.1:8000/pas/nada.PAS"
            Try
                Assert.Empty(Mensagens(Sub() Dispara(Janela.Label2, "Click", EventArgs.Empty)))
            Finally
                Global.Central_de_suporte.My.MySettings.Default.Reload()
            End Try
            Assert.True(Janela.WebBrowser1.Visible)
        End Using
    End Sub

    <Fact>
    Sub ArrastarOTítuloComOBotãoEsquerdoMoveAJanela()
        Using Janela As New Principal
            Janela.Show()
            Dim Início = Janela.Location
            ' The press at (10,5) sets the grip point, and the right-button move is ignored; the
            ' left-button move to (40,25) shifts the window by the difference, 30 across and 20
            ' down.
            Dispara(Janela.LabelFrmTítulo, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 5, 0))
            Dispara(Janela.LabelFrmTítulo, "MouseMove", New MouseEventArgs(MouseButtons.Right, 0, 90, 90, 0))
            Assert.Equal(Início, Janela.Location)
            Dispara(Janela.LabelFrmTítulo, "MouseMove", New MouseEventArgs(MouseButtons.Left, 0, 40, 25, 0))
            Assert.Equal(New Point(Início.X + 30, Início.Y + 20), Janela.Location)
        End Using
    End Sub

    <Fact>
    Sub OXFechaOPrograma()
        Using Programa = Process.Start(New ProcessStartInfo("mono", """" & GetType(Principal).Assembly.Location & """") With {.UseShellExecute = False})
            ' The window is found by its exact title and clicked at window point (785, 12), where
            ' the X label should be; the program must then exit with code 0 within 30 seconds.
            Using Clique = Process.Start("xdotool", "search --sync --onlyvisible --name ^Ajuda$ sleep 1 mousemove --window %1 785 12 click 1")
                Assert.True(Programa.WaitForExit(30000))
                Assert.Equal(0, Programa.ExitCode)
            End Using
        End Using
    End Sub

    <Fact>
    Sub CriptoGrafaDuasVezesDevolveOTexto()
        Using Janela As New Principal
            ' Applying CriptoGrafa twice must return the original text, so the same call both
            ' encodes and decodes.
            Assert.Equal("Central de suporte 2023!", Janela.CriptoGrafa(Janela.CriptoGrafa("Central de suporte 2023!")))
        End Using
    End Sub
End Class
