' Stand-in for Windows' scripting runtime (Scripting.FileSystemObject, a COM object that is not to be had
' off Windows), with only the members that ModuloDiContatto calls. Its drives stand for the machine's disks:
' C: is this machine's root, and D:, E:, ... are the folders, in name order, of the folder that the
' environment variable SCRIPTING_DRIVES names (default /media, where Linux mounts USB sticks).
Imports System.Runtime.InteropServices

<ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject

    Public ReadOnly Property Drives As List(Of Drive)
        Get
            Dim elenco As New List(Of Drive) From {New Drive("C", IO.Path.GetPathRoot(Environment.CurrentDirectory))}
            Dim cartella As String = If(Environment.GetEnvironmentVariable("SCRIPTING_DRIVES"), "/media")
            If IO.Directory.Exists(cartella) Then
                Dim cartelle As String() = IO.Directory.GetDirectories(cartella)
                Array.Sort(cartelle, StringComparer.Ordinal)
                For i As Integer = 0 To Math.Min(cartelle.Length, 23) - 1
                    elenco.Add(New Drive(ChrW(AscW("D"c) + i), cartelle(i)))
                Next
            End If
            Return elenco
        End Get
    End Property

    ' "D:" for "D:", "d:\cartella" and the like; "" for a path with no drive
    Public Function GetDriveName(percorso As String) As String
        If percorso IsNot Nothing AndAlso percorso.Length >= 2 AndAlso percorso(1) = ":"c Then
            Return percorso.Substring(0, 2)
        End If
        Return ""
    End Function

    Public Function GetDrive(nome As String) As Drive
        For Each disco As Drive In Drives
            If String.Equals(disco.DriveLetter & ":", GetDriveName(nome), StringComparison.OrdinalIgnoreCase) Then
                Return disco
            End If
        Next
        Throw New IO.DriveNotFoundException("Drive not found: " & nome)
    End Function

End Class

Public Class Drive

    Private ReadOnly Percorso As String

    Public Sub New(lettera As String, percorso As String)
        DriveLetter = lettera
        Me.Percorso = percorso
    End Sub

    Public ReadOnly Property DriveLetter As String

    ' The folder's name; the root has none
    Public ReadOnly Property VolumeName As String
        Get
            Return IO.Path.GetFileName(Percorso)
        End Get
    End Property

    Public ReadOnly Property IsReady As Boolean
        Get
            Return IO.Directory.Exists(Percorso)
        End Get
    End Property

    ' A 32-bit number computed from the drive's folder (FNV-1a of its full path): the same each time
    ' for the same drive, different for different drives
    Public ReadOnly Property SerialNumber As Long
        Get
            Dim valore As UInteger = 2166136261UI
            For Each carattere As Char In IO.Path.GetFullPath(Percorso)
                valore = CUInt((CULng(valore Xor AscW(carattere)) * 16777619UL) And &HFFFFFFFFUL)
            Next
            Return valore
        End Get
    End Property

End Class
