Imports System.IO
Imports Central_de_suporte

''' <summary>
''' Calls Module1's shared functions directly: the weekday and holiday text, the error CSV log, and
''' the HTTP download helper, which fetches from the local test server on port 8000.
''' </summary>
Public Class Module1Testes
    <Fact>
    Sub PegaDiaDaSemanaDizODiaEOFeriado()
        Assert.Equal("Quarta-Feira" & vbCrLf & "Feriado - Proclamação da República.", PegaDiaDaSemana("15/11/2023", True))
        Assert.Equal("Dia da semana: Domingo" & vbCrLf & " Feriado católico - Pascoa.", PegaDiaDaSemana("09/04/2023", False))
        ' An impossible date must return Nothing instead of throwing.
        Assert.Null(PegaDiaDaSemana("31/02/2023", False))
    End Sub

    <Fact>
    Sub GeraLinhaErroCSVEscreveCadaErroUmaVez()
        Dim Csv = Path.Combine(Application.StartupPath, "CS.csv")
        Dim Conteúdo = "Valor;" & Guid.NewGuid().ToString()
        ' Deleting the file first means the log is created fresh, so the first call must write the
        ' header line.
        File.Delete(Csv)
        GeraLinhaErroCSV(Conteúdo, "5", "Erro;teste", "Principal.vb", "Carrega")
        GeraLinhaErroCSV(Conteúdo, "5", "Erro;teste", "Principal.vb", "Carrega")
        Dim Linhas = File.ReadAllLines(Csv, Text.Encoding.Default)
        ' Two identical calls leave only the header and one row; semicolons inside the fields
        ' become underscores, so the columns stay intact.
        Assert.Equal(2, Linhas.Length)
        Assert.StartsWith("Data;Hora;Dia da semana;", Linhas(0))
        Assert.EndsWith(";Principal.vb;Carrega;5;Erro_teste;" & Conteúdo.Replace(";", "_"), Linhas(1))
    End Sub

    <Fact>
    Sub DownloadFileBaixaOQueOServidorTem()
        Dim Arquivo = Path.Combine(Application.StartupPath, "baixado.txt")
        Assert.True(DownloadFile("http://127.0.0.1:8000/pas/010665-002004-087626-000625-1007.PAS", Arquivo))
        Assert.Equal(File.ReadAllText(Path.Combine(PastaStubs, "web/pas/010665-002004-087626-000625-1007.PAS")), File.ReadAllText(Arquivo))
        File.Delete(Arquivo)
        ' A file that the server does not have makes DownloadFile return False.
        Assert.False(DownloadFile("http://127.0.0.1:8000/pas/nada.PAS", Arquivo))
    End Sub
End Class
