' One test for each job of the window, run as a user runs it.
Public Class Lavori

    ' A folder of its own as the stand-in's drive folder, with one subfolder for each name: D:, E:, ...
    Private Shared Sub Dischi(ParamArray nomi As String())
        Dim cartella As String = Path.Combine(Path.GetTempPath(), "ModuloDiContatto.dischi." & Guid.NewGuid().ToString("N"))
        For Each nome As String In nomi
            Directory.CreateDirectory(Path.Combine(cartella, nome))
        Next
        Environment.SetEnvironmentVariable("SCRIPTING_DRIVES", cartella)
    End Sub

    <Fact>
    Public Sub AvvioElencaIDischiMenoIlPrimo()
        Dischi("BETA", "ALFA")
        Finestra.Esegui(
            Sub(f)
                Assert.Equal({"D:\ALFA", "E:\BETA"}, f.Form.ListBox1.Items.Cast(Of String)())
                Assert.Contains("NON saranno ceduti a terzi", f.Form.TextBox2.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SceltaDelDiscoDaCodiceUtenteESeriale()
        Dischi("ALFA", "BETA")
        Finestra.Esegui(
            Sub(f)
                Dim fso As Object = CreateObject("Scripting.FileSystemObject")
                f.Form.ListBox1.SelectedIndex = 0
                Assert.Equal("414C4641", f.Form.TextBox1.Text)
                Dim seriale As String = Hex(fso.GetDrive("D:").SerialNumber)
                Assert.Equal(Mid(seriale, 1, 4) & "-" & Mid(seriale, 5), f.Form.TextBox13.Text)
                Assert.Equal("Avvia la Registrazione", f.Form.Button2.Text)
                Assert.True(f.Form.Button2.Enabled)
                f.Form.ListBox1.SelectedIndex = 1
                Assert.Equal("42455441", f.Form.TextBox1.Text)
                Assert.NotEqual(Mid(seriale, 1, 4) & "-" & Mid(seriale, 5), f.Form.TextBox13.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub InfoVersione()
        Dim f As Finestra = Finestra.Esegui(Sub(x) x.Form.ToolStripButton1.PerformClick())
        Assert.Contains("ModuloDiContatto versione " & GetType(ModuloDiContatto.Form1).Assembly.GetName().Version.ToString(), f.Messaggi.Last())
    End Sub

    <Fact>
    Public Sub ScattaUnaFotoSalvaLaFinestra()
        Dim f As Finestra = Finestra.Esegui(Sub(x) x.Form.ToolStripButton8.PerformClick())
        Dim foto As String = f.Messaggi.Last().Replace("Foto salvata in ", "")
        Assert.StartsWith(ModuloDiContatto.CartellaOK_Geo, foto)
        Using immagine As Image = Image.FromFile(foto)
            Assert.Equal(f.Form.Size, immagine.Size)
        End Using
    End Sub

    <Fact>
    Public Sub TornaAGeomappaAvviaIlProgrammaEChiude()
        Dim registro As String = Path.Combine(Path.GetDirectoryName(GetType(ModuloDiContatto.Form1).Assembly.Location), "OK_GeoMappa.log")
        File.Delete(registro)
        Dim f As Finestra = Finestra.Esegui(Sub(x) x.Form.ToolStripButton3.PerformClick())
        Assert.True(f.Form.IsDisposed)
        Assert.True(Attendi(Function() File.Exists(registro)), String.Join("/", f.Messaggi))
    End Sub

    <Fact>
    Public Sub AiutoMostraECopiaIlTesto()
        Dim testo As String = Nothing
        Dim f As Finestra = Finestra.Esegui(
            Sub(x)
                Finestra.Solleva(x.Form, "OnHelpButtonClicked", New ComponentModel.CancelEventArgs())
                testo = Clipboard.GetText()
            End Sub)
        Assert.StartsWith("Seleziona un Disco e compila i campi dati.", f.Messaggi.Last())
        Assert.Equal(f.Messaggi.Last(), testo)
    End Sub

    <Fact>
    Public Sub PulsanteNascostoMostraECopiaLaStringa()
        Dim testo As String = Nothing
        Dim f As Finestra = Finestra.Esegui(
            Sub(x)
                x.Form.ToolStripButton2.PerformClick()
                testo = Clipboard.GetText()
            End Sub)
        Assert.NotEmpty(testo)
        Assert.Equal(f.Messaggi.Last(), testo)
    End Sub

    <Fact>
    Public Sub PulsanteNascostoMostraLaData()
        Dim f As Finestra = Finestra.Esegui(Sub(x) x.Form.ToolStripButton4.PerformClick())
        Assert.Matches("^ \S.* " & Today.Year & ".* ore \d\d,\d\d$", f.Messaggi.Last())
    End Sub

    Friend Shared Function Attendi(condizione As Func(Of Boolean)) As Boolean
        Dim limite As Date = Now.AddSeconds(20)
        Do Until condizione() OrElse Now > limite
            Threading.Thread.Sleep(100)
        Loop
        Return condizione()
    End Function

End Class
