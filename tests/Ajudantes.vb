Imports System.Reflection

Module Ajudantes
    ' The repository's stubs/ folder, seen from the test exe's own folder (tests/bin/Debug/net48).
    Public ReadOnly PastaStubs As String = IO.Path.GetFullPath(IO.Path.Combine(Application.StartupPath, "../../../../stubs"))

    ' Raises a control's event as the user's action does, e.g. Dispara(Label1, "Click", EventArgs.Empty).
    Sub Dispara(Controle As Control, Evento As String, Args As EventArgs)
        GetType(Control).GetMethod("On" & Evento, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Controle, {Args})
    End Sub

    ' Runs Ação, closing each message box that it shows; NaMensagem runs while a box is open.
    Function Mensagens(Ação As Action, Optional NaMensagem As Action = Nothing) As List(Of String)
        Dim Textos As New List(Of String)
        Dim Relógio As New Timer With {.Interval = 100}
        AddHandler Relógio.Tick, Sub()
                                     For Each Caixa As Form In Application.OpenForms.Cast(Of Form).ToList()
                                         If Caixa.GetType().Name <> "MessageBoxForm" Then Continue For
                                         Textos.Add(Caixa.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Caixa))
                                         NaMensagem?.Invoke()
                                         Caixa.Close()
                                     Next
                                 End Sub
        Relógio.Start()
        Ação()
        Relógio.Dispose()
        Return Textos
    End Function
End Module
