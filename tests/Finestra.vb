' Runs a test as the program runs: on a thread of its own, where Form1 is the default instance that
' Module1 reaches, shown as the program shows it; every message box that opens is closed, its text kept.
Friend Class Finestra

    Public ReadOnly Messaggi As New List(Of String)
    Public Form As ModuloDiContatto.Form1

    ' Where the stand-in of the main program notes that it was started, beside the program
    Public Shared ReadOnly RegistroGeoMappa As String = Path.Combine(Path.GetDirectoryName(GetType(ModuloDiContatto.Form1).Assembly.Location), "OK_GeoMappa.log")

    Public Shared Function Esegui(corpo As Action(Of Finestra)) As Finestra
        Dim finestra As New Finestra()
        Dim errore As Exception = Nothing
        Dim filo As New Threading.Thread(
            Sub()
                Using orologio As New Timer With {.Interval = 100}
                    AddHandler orologio.Tick, Sub() finestra.ChiudiMessaggi()
                    orologio.Start()
                    Try
                        finestra.Form = Global.ModuloDiContatto.My.MyProject.Forms.Form1
                        finestra.Form.Show()
                        Application.DoEvents()
                        corpo(finestra)
                    Catch ex As Exception
                        errore = ex
                    Finally
                        finestra.Form?.Dispose()
                    End Try
                End Using
            End Sub)
        filo.SetApartmentState(Threading.ApartmentState.STA)
        filo.Start()
        filo.Join()
        If errore IsNot Nothing Then Throw New Exception(errore.Message, errore)
        Return finestra
    End Function

    Private Sub ChiudiMessaggi()
        For Each aperta As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If aperta.GetType().Name = "MessageBoxForm" Then
                Messaggi.Add(CStr(aperta.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(aperta)))
                aperta.Close()
            End If
        Next
    End Sub

    ' A folder of its own as the stand-in's drive folder, with one subfolder for each name: D:, E:, ...
    Public Shared Sub Dischi(ParamArray nomi As String())
        Dim cartella As String = Path.Combine(Path.GetTempPath(), "ModuloDiContatto.dischi." & Guid.NewGuid().ToString("N"))
        For Each nome As String In nomi
            Directory.CreateDirectory(Path.Combine(cartella, nome))
        Next
        Environment.SetEnvironmentVariable("SCRIPTING_DRIVES", cartella)
    End Sub

    Public Shared Function Attendi(condizione As Func(Of Boolean)) As Boolean
        Dim limite As Date = Now.AddSeconds(20)
        Do Until condizione() OrElse Now > limite
            Threading.Thread.Sleep(100)
        Loop
        Return condizione()
    End Function

    ' Raises a form's event as a press of the title bar's ? button would
    Public Shared Sub Solleva(controllo As Object, evento As String, argomenti As EventArgs)
        controllo.GetType().GetMethod(evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(controllo, {argomenti})
    End Sub

End Class
