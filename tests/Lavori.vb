' One test for each job of the window, run as a user runs it.
Public Class Lavori

    <Fact>
    Public Sub AvvioElencaIDischiMenoIlPrimo()
        ' The folders are made as BETA then ALFA, but the drive list sorts them by ordinal name,
        ' so ALFA becomes D: and BETA E:; the expected list has no C: entry, so the root drive is
        ' left out.
        Finestra.Dischi("BETA", "ALFA")
        Finestra.Esegui(
            Sub(f)
                Assert.Equal({"D:\ALFA", "E:\BETA"}, f.Form.ListBox1.Items.Cast(Of String)())
                Assert.Contains("NON saranno ceduti a terzi", f.Form.TextBox2.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SceltaDelDiscoDaCodiceUtenteESeriale()
        Finestra.Dischi("ALFA", "BETA")
        Finestra.Esegui(
            Sub(f)
                ' This is the same ProgId the module uses, so the serial computed here comes from
                ' the same kind of drive object the form reads.
                Dim fso As Object = CreateObject("Scripting.FileSystemObject")
                f.Form.ListBox1.SelectedIndex = 0
                Assert.Equal("414C4641", f.Form.TextBox1.Text)
                Dim seriale As String = Hex(fso.GetDrive("D:").SerialNumber)
                ' Hex drops leading zeros, and the dash goes after the fourth digit: a serial of
                ' &H1A2B3C4D gives 1A2B-3C4D.
                seriale = Mid(seriale, 1, 4) & "-" & Mid(seriale, 5)
                Assert.Equal(seriale, f.Form.TextBox13.Text)
                Assert.Equal("Avvia la Registrazione", f.Form.Button2.Text)
                Assert.True(f.Form.Button2.Enabled)
                f.Form.ListBox1.SelectedIndex = 1
                Assert.Equal("42455441", f.Form.TextBox1.Text)
                ' The serial hashes each drive's full path, so the E: folder gives a different
                ' value.
                Assert.NotEqual(seriale, f.Form.TextBox13.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub InfoVersione()
        Dim f As Finestra = Finestra.Esegui(Sub(x) x.Form.ToolStripButton1.PerformClick())
        ' Message boxes are gathered on every timer tick, so Last is the box this click opened.
        Assert.Contains("ModuloDiContatto versione " & GetType(ModuloDiContatto.Form1).Assembly.GetName().Version.ToString(), f.Messaggi.Last())
    End Sub

    <Fact>
    Public Sub ScattaUnaFotoSalvaLaFinestra()
        Dim f As Finestra = Finestra.Esegui(Sub(x) x.Form.ToolStripButton8.PerformClick())
        Dim foto As String = f.Messaggi.Last().Replace("Foto salvata in ", "")
        Assert.StartsWith(ModuloDiContatto.CartellaOK_Geo, foto)
        Using immagine As Image = Image.FromFile(foto)
            ' The bitmap is sized from the form's Width and Height, so the saved image must match
            ' the form's Size.
            Assert.Equal(f.Form.Size, immagine.Size)
        End Using
    End Sub

    <Fact>
    Public Sub TornaAGeomappaAvviaIlProgrammaEChiude()
        ' Removing the log first means its presence afterwards proves a new start.
        File.Delete(Finestra.RegistroGeoMappa)
        Finestra.Esegui(
            Sub(x)
                x.Form.ToolStripButton3.PerformClick()
                Assert.True(x.Form.IsDisposed)
            End Sub)
        ' Process.Start does not wait for the program, so the log is polled for up to 20 seconds.
        Assert.True(Finestra.Attendi(Function() File.Exists(Finestra.RegistroGeoMappa)), "OK_GeoMappa non avviato")
    End Sub

    <Fact>
    Public Sub AiutoMostraECopiaIlTesto()
        Dim testo As String = Nothing
        Dim f As Finestra = Finestra.Esegui(
            Sub(x)
                ' OnHelpButtonClicked is protected, so it is invoked by reflection.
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
        ' Without this check, an empty clipboard and an empty message would pass the equality
        ' below.
        Assert.NotEmpty(testo)
        Assert.Equal(f.Messaggi.Last(), testo)
    End Sub

    <Fact>
    Public Sub PulsanteNascostoMostraLaData()
        Dim f As Finestra = Finestra.Esegui(Sub(x) x.Form.ToolStripButton4.PerformClick())
        Assert.Matches("^ \S.* " & Today.Year & ".* ore \d\d,\d\d$", f.Messaggi.Last())
    End Sub

End Class
