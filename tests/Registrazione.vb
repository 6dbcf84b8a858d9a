' The jobs that use the registration and mail servers, through the stand-ins that stubs/servizi.sh starts.
Public Class Registrazione

    ''' <summary>
    ''' STUBS_DATI must be set: Path.Combine throws on a null part, and this runs in the class's
    ''' shared initialization.
    ''' </summary>
    Private Shared ReadOnly Dati As String = Path.Combine(Environment.GetEnvironmentVariable("STUBS_DATI"), "registrazioni")
    ''' <summary>
    ''' Each registration appends a line here, ending with the drive's code, an underscore and its
    ''' serial.
    ''' </summary>
    Private Shared ReadOnly Elenco As String = Path.Combine(Dati, "OK_GeoMappa", "login.txt")
    ''' <summary>
    ''' Each registration leaves a file here, named after the serial.
    ''' </summary>
    Private Shared ReadOnly Utenti As String = Path.Combine(Dati, "RETE", "UTE")

    Private Shared Sub Compila(f As Finestra, Optional email As String = "mario.rossi@posta.example")
        f.Form.TextBox3.Text = "Rossi"
        f.Form.TextBox4.Text = "Mario"
        f.Form.TextBox5.Text = "Geometra"
        f.Form.TextBox6.Text = "Via Roma"
        f.Form.TextBox10.Text = "00100"
        f.Form.TextBox11.Text = "061234567"
        f.Form.TextBox12.Text = email
    End Sub

    <Fact>
    Public Sub DiscoGiaRegistrato()
        Finestra.Dischi("CHIAVETTA", "USB")
        Finestra.Esegui(
            Sub(f)
                f.Form.ListBox1.SelectedIndex = 0
                ' The first drive's code is expected to be in the server's list already, so the
                ' button is locked.
                Assert.Equal("Sei già registrato!", f.Form.Button2.Text)
                Assert.False(f.Form.Button2.Enabled)
                ' USB's code is only the start of USB12's, which is registered
                f.Form.ListBox1.SelectedIndex = 1
                Assert.Equal("Avvia la Registrazione", f.Form.Button2.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub RegistrazioneCompleta()
        ' A random eight-character name gives a drive code that no earlier run can have
        ' registered.
        Dim nome As String = "U" & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        Finestra.Dischi(nome)
        ModuloDiContatto.CreaCartellaOK_Geo()
        Dim vecchio As String = Path.Combine(ModuloDiContatto.CartellaOK_Geo, "risorse", "login", "vecchio.txt")
        ' An old file in the login folder, which a successful registration must remove.
        File.WriteAllText(vecchio, "")
        File.Delete(Finestra.RegistroGeoMappa)
        ' Kept so the check below can prove that the list was only appended to.
        Dim prima As String = File.ReadAllText(Elenco)
        Dim campi As String = Nothing, codice As String = Nothing, seriale As String = Nothing
        Dim f As Finestra = Finestra.Esegui(
            Sub(x)
                x.Form.ListBox1.SelectedIndex = 0
                Compila(x)
                codice = x.Form.TextBox1.Text
                seriale = x.Form.TextBox13.Text
                ' Twelve lines: the code, the four fields Compila fills up to the street, three
                ' empty fields, then postcode, phone, email and serial.
                campi = String.Join(vbCrLf, {codice, "Rossi", "Mario", "Geometra", "Via Roma", "", "", "", "00100", "061234567", "mario.rossi@posta.example", seriale})
                x.Form.Button2.PerformClick()
                Assert.True(x.Form.IsDisposed)
            End Sub)
        Assert.Equal("Benvenuto nel mondo di OK_GeoMappa!" & vbCrLf & vbCrLf & "Ora sei registrato!", f.Messaggi.Single())
        Dim dopo As String = File.ReadAllText(Elenco)
        Assert.StartsWith(prima, dopo)
        Assert.Matches("^ \S.* ore \d\d,\d\d " & codice & "_" & seriale & vbCrLf & "$", dopo.Substring(prima.Length))
        ' The file holds Hex(Asc) of each character with no padding, so each vbCrLf separator
        ' becomes DA and the letter R becomes 52.
        Assert.Equal(String.Concat(campi.Select(Function(c) Hex(Asc(c)))), File.ReadAllText(Path.Combine(Utenti, seriale & ".txt")))
        Assert.False(File.Exists(vecchio))
        Assert.True(Finestra.Attendi(Function() File.Exists(Finestra.RegistroGeoMappa)), "OK_GeoMappa non avviato")
    End Sub

    <Fact>
    Public Sub RegistrazioneRifiutataSenzaDiscoOCampoObbligatorio()
        Finestra.Dischi("NUOVO")
        Dim prima As String = File.ReadAllText(Elenco)
        Dim caricati As Integer = Directory.GetFiles(Utenti).Length
        Dim f As Finestra = Finestra.Esegui(
            Sub(x)
                Compila(x)
                ' No drive is selected yet, so this click must give the first message.
                x.Form.Button2.PerformClick()
                x.Form.ListBox1.SelectedIndex = 0
                ' An email of one space counts as a missing required field, which gives the second
                ' and third messages.
                Compila(x, email:=" ")
                x.Form.Button2.PerformClick()
                ' A failed registration leaves the form open.
                Assert.False(x.Form.IsDisposed)
            End Sub)
        Assert.Equal(3, f.Messaggi.Count)
        Assert.Equal("Selezionare un Disco o USB!", f.Messaggi(0))
        Assert.StartsWith("Compilare tutti i campi obbligatori", f.Messaggi(1))
        Assert.Equal("Registrazione Fallita!", f.Messaggi(2))
        Assert.Equal(prima, File.ReadAllText(Elenco))
        Assert.Equal(caricati, Directory.GetFiles(Utenti).Length)
    End Sub

    <Fact>
    Public Sub ServerGiuAllAvvio()
        Finestra.Dischi("ALFA")
        Dim prima As String = File.ReadAllText(Elenco)
        Dim web As String = Environment.GetEnvironmentVariable("REGISTRAZIONI_WEB")
        ' Nothing listens on port 1, so the download at start-up fails.
        Environment.SetEnvironmentVariable("REGISTRAZIONI_WEB", "http://127.0.0.1:1")
        Try
            Dim f As Finestra = Finestra.Esegui(
                Sub(x)
                    Assert.True(x.Form.Visible)
                    ' The form must still open, with ListBox2 empty.
                    Assert.Empty(x.Form.ListBox2.Items)
                    Assert.Equal({"D:\ALFA"}, x.Form.ListBox1.Items.Cast(Of String)())
                    ' The server is back when the user registers: the list it holds stays whole
                    Environment.SetEnvironmentVariable("REGISTRAZIONI_WEB", web)
                    x.Form.ListBox1.SelectedIndex = 0
                    Compila(x)
                    x.Form.Button2.PerformClick()
                End Sub)
            ' The start-up error comes first, and the registration still fails even though the
            ' server is back.
            Assert.StartsWith("Errore durante il download del file di testo: ", f.Messaggi.First())
            Assert.Equal("Registrazione Fallita!", f.Messaggi.Last())
            Assert.Equal(prima, File.ReadAllText(Elenco))
        Finally
            ' The variable is restored in Finally, so later tests reach the real server even if an
            ' assertion fails.
            Environment.SetEnvironmentVariable("REGISTRAZIONI_WEB", web)
        End Try
    End Sub

    <Fact>
    Public Sub InvioDellaMail()
        Dim posta As String = Path.Combine(Environment.GetEnvironmentVariable("STUBS_DATI"), "posta")
        Directory.CreateDirectory("c:")
        ' This is the file whose name the sent message must carry.
        File.WriteAllText(Path.Combine("c:", "modulodicontatto.txt"), "modulo di contatto")
        ' The files are counted first, so the test can require exactly one new .eml file.
        Dim prima As Integer = Directory.GetFiles(posta, "*.eml").Length
        Dim f As Finestra = Finestra.Esegui(Sub(x) x.Form.Inviomail())
        Assert.Equal("INVIATA", f.Messaggi.Last())
        ' Reads the .eml file whose name sorts last.
        Dim messaggio As String = File.ReadAllText(Directory.GetFiles(posta, "*.eml").OrderBy(Function(n) n).Last())
        Assert.Equal(prima + 1, Directory.GetFiles(posta, "*.eml").Length)
        Assert.Contains("Subject: prova email", messaggio)
        Assert.Contains("modulodicontatto.txt", messaggio)
    End Sub

End Class
