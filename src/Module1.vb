Module Module1

    ' La cartella OK_Geo nei documenti dell'utente
    Public ReadOnly Property CartellaOK_Geo As String
        Get
            Return IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "OK_Geo")
        End Get
    End Property

    ' Il server delle registrazioni (web per leggere, FTP per scrivere) e quello della posta;
    ' le variabili d'ambiente li possono cambiare
    Public ReadOnly Property ServerWeb As String
        Get
            Return If(Environment.GetEnvironmentVariable("REGISTRAZIONI_WEB"), "https://registrazioni.example")
        End Get
    End Property

    Public ReadOnly Property ServerFtp As String
        Get
            Return If(Environment.GetEnvironmentVariable("REGISTRAZIONI_FTP"), "ftp://registrazioni.example")
        End Get
    End Property

    Public ReadOnly Property ServerPosta As String
        Get
            Return If(Environment.GetEnvironmentVariable("SERVER_POSTA"), "smtp.libero.it")
        End Get
    End Property

    ' Crea la cartella OK_Geo, con le sottocartelle usate dalla registrazione, dove mancano
    Public Sub CreaCartellaOK_Geo()
        IO.Directory.CreateDirectory(IO.Path.Combine(CartellaOK_Geo, "risorse", "login"))
        IO.Directory.CreateDirectory(IO.Path.Combine(CartellaOK_Geo, "TEMP"))
    End Sub

    ' Elenca in Form1.ListBox1 i dischi pronti come "D:\NOMEVOLUME"
    Public Sub LeggiDrivers()
        Dim fso As Object = CreateObject("Scripting.FileSystemObject")
        For Each disco As Object In fso.Drives
            If disco.IsReady Then
                Form1.ListBox1.Items.Add(disco.DriveLetter & ":\" & disco.VolumeName)
            End If
        Next
    End Sub

    ' Avvia OK_GeoMappa dalla cartella di questo programma
    Public Sub TornaAGeomappa()
        Dim programma As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "OK_GeoMappa.exe")
        Try
            Process.Start(programma)
        Catch ex As Exception
            MessageBox.Show("Errore durante l'avvio di " & programma & ": " & ex.Message)
        End Try
    End Sub

    ' Salva la finestra aperta come immagine PNG nella cartella OK_Geo
    Public Sub ScattaUnaFoto()
        CreaCartellaOK_Geo()
        Dim foto As String = IO.Path.Combine(CartellaOK_Geo, "Foto_" & Now.ToString("yyyyMMdd_HHmmss") & ".png")
        Using immagine As New Bitmap(Form1.Width, Form1.Height)
            Form1.DrawToBitmap(immagine, New Rectangle(0, 0, immagine.Width, immagine.Height))
            immagine.Save(foto, Imaging.ImageFormat.Png)
        End Using
        MsgBox("Foto salvata in " & foto)
    End Sub

    Public Sub MostraVersione()
        MsgBox(My.Application.Info.Title & " versione " & My.Application.Info.Version.ToString())
    End Sub

End Module
