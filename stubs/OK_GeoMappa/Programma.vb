' Stand-in for OK_GeoMappa, the main map program that ModuloDiContatto returns to (not to be had here).
' It only shows that it was started: one line on its console and in OK_GeoMappa.log beside it.
Module Programma

    Sub Main()
        Dim riga As String = "OK_GeoMappa avviato " & DateTime.Now.ToString("s")
        Console.WriteLine(riga)
        IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OK_GeoMappa.log"), riga & Environment.NewLine)
    End Sub

End Module
