Imports System.Net.Mail
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Net

Public Class Form1
    Public ReadOnly Property Attachments As IList

    ''' <summary>
    ''' Base address of the registration list read at load. Button2_Click later points it at a
    ''' different server file, so the value is only the list's address until the first registration
    ''' attempt.
    ''' </summary>
    Dim url as String = ServerWeb & "/ok_geomappa/login.txt"
    ''' <summary>
    ''' Holds the downloaded registration list, then that list with the new line appended, and
    ''' finally the hex-encoded user data written to the per-disk file.
    ''' </summary>
    Public FileTXT As String
    ''' <summary>
    ''' Filled only as a side effect of GetDriveSerialNumber, in the form "1A2B-3C4D" for serial
    ''' 1A2B3C4D hex.
    ''' </summary>
    Public NumeroSerialeDisco As String
    Public Password As String

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Leggi il contenuto del file di testo da Internet
        Using client As New WebClient()
            Try
                ' Scarica il file di testo da Internet
                Using stream As IO.Stream = client.OpenRead(url)
                    FileTXT = New IO.StreamReader(stream).ReadToEnd()
                End Using

            Catch ex As Exception
                ' If the download fails, FileTXT stays Nothing and Button2_Click later refuses to
                ' register.
                MessageBox.Show($"Errore durante il download del file di testo: {ex.Message}")
            End Try
        End Using

        ' The loop stops one short of the last piece, so with a trailing CRLF the empty tail is
        ' skipped: "a" CRLF "b" CRLF splits into three pieces and only "a" and "b" are added. A
        ' final line without CRLF would be dropped.
        Dim righe As Object = VB.Split(FileTXT, vbCrLf)
        For z As Long = 0 To UBound(righe) - 1
            ListBox2.Items.Add(righe(z))
        Next
        
        LeggiDati()
        ' Removes the first entry that LeggiDati put into ListBox1.
        ListBox1.Items.RemoveAt(0)
        TextBox2.Text = vbCrLf + "I dati raccolti NON saranno ceduti a terzi," + vbCrLf + "verranno utilizzati unicamente per la registrazione di OK_GeoMappa!"
        TextBox2.TextAlign = HorizontalAlignment.Center
    End Sub

    Public Function GetDriveSerialNumber() As String
        Dim serialeHex As String
        Dim seriale As Long
        Dim fso As Object = CreateObject("Scripting.FileSystemObject")
        ' The first two characters of the selected item (for example "C:") are taken as the drive,
        ' so a selection must exist when this runs.
        Dim disco As Object = fso.GetDrive(fso.GetDriveName(Mid(ListBox1.Items(ListBox1.SelectedIndex), 1, 2)))

        With disco
            If .IsReady() Then
                seriale = .SerialNumber
            Else
                ' Hex of a Long -1 is sixteen F characters, so a drive that is not ready gives
                ' "FFFF-FFFFFFFFFFFF".
                seriale = -1
            End If
        End With

        disco = Nothing
        fso = Nothing

        serialeHex = VB.Hex(seriale)
        NumeroSerialeDisco = Mid(serialeHex, 1, 4) & "-" & Mid(serialeHex, 5)

        Return serialeHex
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim dataTXT As String = Today.ToLongDateString & " ore " & DateTime.Now.ToString("HH,mm")
        ' Keeps everything from the first space of the long date onward, including that leading
        ' space, followed by " ore " and the hour and minutes separated by a comma.
        dataTXT = Mid(dataTXT, InStr(dataTXT, " "))
        Dim hx As Integer
        Dim TEMP As String
        Dim Utente As String
        Dim testo As String = ""
        ' Any one empty required field (3, 4, 5, 10, 11, 12) drops this to -1 and aborts the
        ' registration.
        Dim valido As Integer = 1

        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Selezionare un Disco o USB!")
            Exit Sub
        Else
            If Trim(TextBox3.Text) = "" Then
                valido = -1
            End If
            If Trim(TextBox4.Text) = "" Then
                valido = -1
            End If
            If Trim(TextBox5.Text) = "" Then
                valido = -1
            End If
            If Trim(TextBox10.Text) = "" Then
                valido = -1
            End If
            If Trim(TextBox11.Text) = "" Then
                valido = -1
            End If
            If Trim(TextBox12.Text) = "" Then
                valido = -1
            End If

            If valido < 1 Then
                MsgBox("Compilare tutti i campi obbligatori e, possibilmente, anche gli altri con informazioni veritiere." & vbCrLf & vbCrLf _
                       & "Ci riserviamo il diritto di eliminare le registrazioni non veritiere!")
                MsgBox("Registrazione Fallita!")
                Exit Sub
            End If
        End If
        ' Senza l'elenco scaricato all'avvio, il login.txt del server resterebbe con la sola nuova riga
        If FileTXT Is Nothing Then
            MsgBox("Registrazione Fallita!")
            Exit Sub
        End If

        CreaCartellaOK_Geo()
        Utente = TextBox1.Text
        ' Dir returns "" when the folder has no files, so Kill runs only when there is something
        ' to delete.
        If VB.Dir(CartellaOK_Geo & "\risorse\login\" & "*.*") <> "" Then
            Kill(CartellaOK_Geo & "\risorse\login\" & "*.*")
        End If
        ' The line has the form "<date> <code>_<serial>". ListBox1_SelectedIndexChanged looks for
        ' " <code>_" in the downloaded lines to detect an existing registration.
        testo = dataTXT + " " + Utente + "_" + TextBox13.Text + vbCrLf

        Utente = ""
        Dim x As Integer
        url = ServerWeb & "/ok_geomappa/xyz.txt"
        ' Leggi il contenuto del file di testo da Internet
        Using client As New WebClient()
            Try
                ' Scarica il file di testo da Internet
                Using stream As IO.Stream = client.OpenRead(url)
                    Utente = New IO.StreamReader(stream).ReadToEnd()
                End Using

            Catch ex As Exception
                MessageBox.Show($"Errore durante il download del file di testo: {ex.Message}")
            End Try
        End Using
        ' The first two characters give a count n. The loop then takes every second character
        ' starting at position 33, so n = 3 reads positions 33, 35 and 37. The result becomes the
        ' FTP password.
        hx = Val(Mid(Utente, 1, 2))
        For x = 1 To hx * 2 Step 2
            TEMP += Mid(Utente, 32 + x, 1)
        Next
        Utente = TEMP
        ' The whole list plus the new line is uploaded, replacing the server's login.txt. This is
        ' why registration stops when the list was not downloaded.
        FileTXT += testo
        My.Computer.FileSystem.WriteAllText(CartellaOK_Geo + "\TEMP\login.txt", FileTXT, False, System.Text.Encoding.ASCII) 'Crea il file per mandarlo su FTP
        Dim ftpServer As String = ServerFtp & "/OK_GeoMappa"
        Dim ftpUsername As String = "<FTP_USERNAME>"
        Dim ftpPassword As String = Utente
        Dim filePath As String = CartellaOK_Geo + "\TEMP\login.txt"
        UploadFile(filePath, ftpServer, ftpUsername, ftpPassword)
        'CREA DIRETTA TXT TEMPORANEI NELLA NUMERAZIONE DEL DISCO
        FileTXT = TextBox1.Text + vbCrLf + TextBox3.Text + vbCrLf + TextBox4.Text + vbCrLf + TextBox5.Text + vbCrLf + TextBox6.Text + vbCrLf +
        TextBox7.Text + vbCrLf + TextBox8.Text + vbCrLf + TextBox9.Text + vbCrLf + TextBox10.Text + vbCrLf + TextBox11.Text + vbCrLf + TextBox12.Text +
        vbCrLf + TextBox13.Text
        Dim str As String = ""
        For x = 1 To Len(FileTXT)
            ' Each character becomes its hex code with no padding. "A" gives "41", but CR and LF
            ' give "D" and "A", so each separator appears as "DA".
            str += VB.Hex(Asc(Mid(FileTXT, x, 1)))
        Next
        FileTXT = str
        ' The per-user file is named after the disk serial, for example "1A2B-3C4D.txt", and
        ' uploaded with the same credentials.
        filePath = CartellaOK_Geo + "\TEMP\" + TextBox13.Text + ".txt"
        My.Computer.FileSystem.WriteAllText(filePath, FileTXT, False, System.Text.Encoding.ASCII)
        ftpServer = ServerFtp & "/RETE/UTE"
        UploadFile(filePath, ftpServer, ftpUsername, ftpPassword)
        ' UploadFile reports failures itself and does not rethrow, so this message appears even if
        ' an upload failed.
        MessageBox.Show("Benvenuto nel mondo di OK_GeoMappa!" + vbCrLf + vbCrLf + "Ora sei registrato!")
        TornaAGeomappa()
        Me.Dispose()
    End Sub

    Private Sub UploadFile(filePath As String, ftpServer As String, ftpUsername As String, ftpPassword As String)
        ' The remote name is the local file name appended to the server folder.
        Dim uri As New Uri(ftpServer & "/" & Path.GetFileName(filePath))
        Using client As New WebClient()
            client.Credentials = New NetworkCredential(ftpUsername, ftpPassword)
            Try
                client.UploadFile(uri, filePath)
            Catch ex As Exception
                MessageBox.Show("Errore durante l'upload del file " & Path.GetFileName(filePath) & ": " & ex.Message)
            End Try
        End Using
    End Sub

    Public Sub Inviomail()

        Dim email As New MailMessage()
        Dim output As New SmtpClient(ServerPosta)

        email.From = New MailAddress("mittente@mail.example")
        email.To.Add("info@registrazioni.example")
        email.Subject = "prova email"
        email.Body = "messaggio"

        Dim myFile As String = "c:\modulodicontatto.txt"
        ' Finally disposes the message and client even if Send throws. The exception still
        ' propagates, so "INVIATA" is shown only after a successful send.
        Try
            email.Attachments.Add(New Attachment(myFile))

            output.EnableSsl = True
            output.Port = 587
            output.Credentials = New System.Net.NetworkCredential("mittente@mail.example", "<SMTP_PASSWORD>")
            output.Send(email)
        Finally
            email.Dispose()
            output.Dispose()
        End Try

        MsgBox("INVIATA")

    End Sub

    Public Sub LeggiDati()
        ' Drive listing is delegated to Module1.LeggiDrivers, which Form1_Load expects to fill
        ' ListBox1.
        Module1.LeggiDrivers()
    End Sub

    Private Sub Form1_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Dim DATO As String = "Seleziona un Disco e compila i campi dati." + vbCrLf + vbCrLf +
                            "I dati raccolti saranno utilizzati unicamente per distinguere l'Utente Registrato da quello Anonimo con limitazioni all'utilizzo di OK_GeoMappa!"
        ' The help text is both copied to the clipboard and shown.
        Clipboard.SetText(DATO)
        MsgBox(DATO)
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ScattaUnaFoto()
    End Sub
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        TornaAGeomappa()
        ' Disposes the form after returning to the main screen, as Button2_Click does on success.
        Me.Dispose()
    End Sub
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim x As Long
        Dim codiceUtente As String = ""
        ' Drops the first three characters of the item, then hex-encodes the rest one character at
        ' a time, for example "AB" becomes "4142". This code must match the one Button2_Click
        ' writes into the list.
        Dim DATO As String = Mid(ListBox1.Items(ListBox1.SelectedIndex), 4)
        For x = 1 To Len(DATO)
            codiceUtente += VB.Hex(Asc(Mid(DATO, x, 1)))
        Next
        TextBox1.Text = codiceUtente
        Button2.Enabled = True
        Button2.Text = "Avvia la Registrazione"
        ' Any downloaded line containing " <code>_" disables registration. The scan does not stop
        ' at the first match.
        For x = 0 To ListBox2.Items.Count - 1
            If InStr(ListBox2.Items(x), " " & codiceUtente & "_") > 0 Then
                Button2.Text = "Sei già registrato!"
                Button2.Enabled = False
            End If
        Next
        ' Called for its side effect on NumeroSerialeDisco; the returned hex string is ignored.
        GetDriveSerialNumber()
        TextBox13.Text = NumeroSerialeDisco
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        MostraVersione()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim t As String = StrReverse("<PASSWORD>")
        Clipboard.SetText(t)
        MsgBox(t)
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ' Builds the timestamp exactly as Button2_Click does and shows it.
        Dim dataTXT As String = Today.ToLongDateString & " ore " & DateTime.Now.ToString("HH,mm")
        dataTXT = Mid(dataTXT, InStr(dataTXT, " "))
        MsgBox(dataTXT)
    End Sub
End Class
