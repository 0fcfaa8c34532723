' Audio-CD lookup for frm_Archivieren: reads the tracks from the drive's .cda files, asks the freedb (CDDB) server of My.Settings.FreedbServerUrl and raises Finished.
Imports System.IO

Public Class GBFreedb

    Public Event Finished(ByVal CDDBID As String, ByVal CDText As String, ByVal Artist As String, ByVal Album As String, ByVal Genre As String, ByVal Year As String, ByVal Cover_Small_tmp As String, ByVal Cover_Medium_tmp As String, ByVal Cover_Large_tmp As String, ByVal TrackTitle() As String, ByVal TrackDuration() As String, ByVal Success As Boolean)

    Private Laufwerk As String
    Private Owner As Form
    Private ServerUrl As String
    Private Abfragen As Boolean

    ''' <summary>
    ''' Starts the lookup on a background thread. Finished is always raised once, on the thread of
    ''' the form passed in, because its handler works on the form's controls.
    ''' </summary>
    Public Sub getCDInfos(ByVal Laufwerk As String, ByVal Owner As Form)
        Me.Laufwerk = Laufwerk
        Me.Owner = Owner
        ' Settings are read here, on the form's thread.
        ServerUrl = My.Settings.FreedbServerUrl
        Abfragen = Not CUsettings.Archivieren.DisableAudioCDFreedb
        Dim th As New System.Threading.Thread(AddressOf Nachschlagen)
        th.IsBackground = True
        th.Start()
    End Sub

    Private Sub Nachschlagen()
        Dim DiscID As String = "", Artist As String = "", Album As String = "", Genre As String = "", Year As String = ""
        Dim Titel(-1) As String, Dauer(-1) As String
        Dim ok As Boolean = False
        Try
            ' Each TrackNN.cda is a 44-byte RIFF "CDDA" file: track number at byte 22, start
            ' sector (LBA) at 28 and length in frames (1/75 s) at 32.
            Dim Tracks As New SortedList(Of Integer, Integer())
            For Each f As String In Directory.GetFiles(Laufwerk.TrimEnd("\"c, "/"c) & Path.DirectorySeparatorChar, "*.cda")
                Dim b() As Byte = File.ReadAllBytes(f)
                If b.Length >= 44 AndAlso System.Text.Encoding.ASCII.GetString(b, 8, 4) = "CDDA" Then
                    Tracks(BitConverter.ToUInt16(b, 22)) = New Integer() {BitConverter.ToInt32(b, 28), BitConverter.ToInt32(b, 32)}
                End If
            Next
            Dim n As Integer = Tracks.Count
            If n = 0 Then Exit Try

            ' freedb disc id: digit sums of the track starts in seconds, playing time, track count.
            ReDim Titel(n - 1), Dauer(n - 1)
            Dim Offsets As String = "", Summe As Integer = 0
            For i As Integer = 0 To n - 1
                Dim t() As Integer = Tracks.Values(i)
                Offsets &= (t(0) + 150) & " "
                For Each c As Char In CStr((t(0) + 150) \ 75)
                    Summe += Val(c)
                Next
                Titel(i) = "Track " & (i + 1)
                Dauer(i) = (t(1) \ 75) \ 60 & ":" & Format((t(1) \ 75) Mod 60, "00")
            Next
            Dim Letzter() As Integer = Tracks.Values(n - 1)
            Dim Sekunden As Integer = (Letzter(0) + Letzter(1) + 150) \ 75
            DiscID = ((Summe Mod 255) << 24 Or (Sekunden - (Tracks.Values(0)(0) + 150) \ 75) << 8 Or n).ToString("x8")
            If Not Abfragen Then Exit Try

            ' cddb query: 200 = one match, 210/211 = a list of matches (the first is taken).
            Dim a() As String = Cddb("cddb query " & DiscID & " " & n & " " & Offsets & Sekunden)
            Dim w() As String = Split(a(0), " ")
            Select Case w(0)
                Case "200"
                Case "210", "211" : w = Split("- " & a(1), " ")
                Case Else : Exit Try
            End Select
            Dim Kategorie As String = w(1)
            DiscID = w(2)

            ' cddb read: the xmcd entry, KEY=value lines; long values continue on repeated keys.
            a = Cddb("cddb read " & Kategorie & " " & DiscID)
            If Not a(0).StartsWith("210") Then Exit Try
            Dim DTitle As String = ""
            Dim TTitel(n - 1) As String
            For Each z As String In a
                Dim p As Integer = InStr(z, "=")
                If p < 2 OrElse z.StartsWith("#") Then Continue For
                Dim Wert As String = Mid(z, p + 1)
                Select Case Left(z, p - 1)
                    Case "DTITLE" : DTitle &= Wert
                    Case "DYEAR" : Year = Wert
                    Case "DGENRE" : Genre = Wert
                    Case Else
                        Dim k As String = Left(z, p - 1)
                        If k.StartsWith("TTITLE") AndAlso IsNumeric(Mid(k, 7)) AndAlso CInt(Mid(k, 7)) < n Then TTitel(CInt(Mid(k, 7))) &= Wert
                End Select
            Next
            ' DTITLE is "Artist / Album"; without the separator both are the whole title.
            Dim s As Integer = InStr(DTitle, " / ")
            Artist = If(s > 0, Left(DTitle, s - 1), DTitle)
            Album = If(s > 0, Mid(DTitle, s + 3), DTitle)
            If Genre = "" Then Genre = Kategorie
            For i As Integer = 0 To n - 1
                If TTitel(i) <> "" Then Titel(i) = TTitel(i)
            Next
            ok = True
        Catch ex As Exception
            ' No drive, no server, a broken answer: Finished reports Success False.
        End Try

        Dim Fertig As MethodInvoker = Sub() RaiseEvent Finished(DiscID, "", Artist, Album, Genre, Year, "", "", "", Titel, Dauer, ok)
        If Owner IsNot Nothing AndAlso Owner.IsHandleCreated AndAlso Not Owner.IsDisposed Then Owner.BeginInvoke(Fertig) Else Fertig()
    End Sub

    ''' <summary>One CDDB-over-HTTP command; returns the answer's lines.</summary>
    Private Function Cddb(ByVal Befehl As String) As String()
        Dim req As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(ServerUrl & "?cmd=" & Replace(Befehl, " ", "+") & "&hello=user+localhost+RenleLor+1.0&proto=6"), System.Net.HttpWebRequest)
        req.Timeout = 10000
        req.ReadWriteTimeout = 10000
        Using resp As System.Net.WebResponse = req.GetResponse(), sr As New StreamReader(resp.GetResponseStream(), System.Text.Encoding.UTF8)
            Return Split(Replace(sr.ReadToEnd, vbCr, ""), vbLf)
        End Using
    End Function

End Class
