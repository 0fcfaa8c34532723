Imports Ionic.Zip

Namespace Global.GB_Helper

    ''' <summary>Dateien, Ordner, Laufwerke, Verschlüsselung und ZIP (DotNetZip wie der Xceed-Ersatz).</summary>
    Public Module GBFF

#Region "Dateien und Ordner"
        Public Sub MakeDir(ByVal Ordner As String)
            Try : IO.Directory.CreateDirectory(Ordner) : Catch : End Try
        End Sub

        Public Function DirExist(ByVal Ordner As String) As Boolean
            Return IO.Directory.Exists(Ordner)
        End Function

        Public Function FileExist(ByVal Datei As String) As Boolean
            Return IO.File.Exists(Datei)
        End Function

        ''' <summary>Löscht die Datei, auch schreibgeschützt. Die Schalter setzt kein Aufrufer.</summary>
        Public Sub DeleteFile(ByVal Datei As String, Optional ByVal Papierkorb As Boolean = False, Optional ByVal Nachfragen As Boolean = False)
            Try
                IO.File.SetAttributes(Datei, IO.FileAttributes.Normal)
                IO.File.Delete(Datei)
            Catch
            End Try
        End Sub

        ''' <summary>Löscht den Ordner mit Inhalt. Der Schalter setzt kein Aufrufer.</summary>
        Public Sub DeleteDir(ByVal Ordner As String, Optional ByVal Nachfragen As Boolean = False)
            Try : IO.Directory.Delete(Ordner, True) : Catch : End Try
        End Sub

        Public Sub FileCopy(ByVal Quelle As String, ByVal Ziel As String, Optional ByVal Ueberschreiben As Boolean = True, Optional ByVal Nachfragen As Boolean = False)
            Try
                MakeDir(FolderNameFromFilename(Ziel))
                IO.File.Copy(Quelle, Ziel, Ueberschreiben)
            Catch
            End Try
        End Sub

        Public Function FileSize(ByVal Datei As String) As Long
            If Not IO.File.Exists(Datei) Then Return 0
            Return New IO.FileInfo(Datei).Length
        End Function

        Public Function FileInUse(ByVal Datei As String) As Boolean
            If Not IO.File.Exists(Datei) Then Return False
            Try
                IO.File.Open(Datei, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None).Close()
                Return False
            Catch
                Return True
            End Try
        End Function

        Public Function FolderWriteable(ByVal Ordner As String) As Boolean
            If Ordner = "" Then Return False
            Try
                Dim Test As String = MitBS(Ordner) & Guid.NewGuid.ToString & ".test"
                IO.File.WriteAllText(Test, "")
                IO.File.Delete(Test)
                Return True
            Catch
                Return False
            End Try
        End Function

        Public Function TempPath() As String
            Return Folders.TempFolder
        End Function

        ''' <summary>Schreibt den Text (UTF-8) und legt den Ordner an.</summary>
        Public Sub CreateFile(ByVal Datei As String, ByVal Inhalt As String, Optional ByVal Anhaengen As Boolean = False)
            MakeDir(FolderNameFromFilename(Datei))
            If Anhaengen Then IO.File.AppendAllText(Datei, Inhalt) Else IO.File.WriteAllText(Datei, Inhalt)
        End Sub

        ''' <summary>Inhalt der Datei, "" wenn sie fehlt. Der Schalter setzt jeder Aufrufer auf True.</summary>
        Public Function GetFileContent(ByVal Datei As String, Optional ByVal FehlerIgnorieren As Boolean = True) As String
            Try
                Return IO.File.ReadAllText(Datei)
            Catch
                Return ""
            End Try
        End Function

        ''' <summary>Eine Zeile je Eintrag, UTF-16 wie in ICext.</summary>
        Public Sub SaveArrayList(ByVal Datei As String, ByVal Liste As ArrayList)
            Try
                Using Sw As New IO.StreamWriter(Datei, False, Text.Encoding.Unicode)
                    For Each Eintrag As Object In Liste
                        Sw.WriteLine(Eintrag.ToString)
                    Next
                End Using
            Catch
            End Try
        End Sub

        Public Function LoadArrayList(ByVal Datei As String) As ArrayList
            Try
                Return New ArrayList(IO.File.ReadAllLines(Datei))
            Catch
                Return New ArrayList
            End Try
        End Function

        Private Function LetzterTrenner(ByVal Pfad As String) As Integer
            Return Math.Max(Pfad.LastIndexOf("\"c), Pfad.LastIndexOf("/"c))
        End Function

        Public Function FilenameOnly(ByVal Pfad As String, Optional ByVal OhneErweiterung As Boolean = False) As String
            Dim Name As String = Pfad.Substring(LetzterTrenner(Pfad) + 1)
            If OhneErweiterung AndAlso Name.Contains(".") Then Name = Name.Substring(0, Name.LastIndexOf("."c))
            Return Name
        End Function

        Public Function NurDateinameOhnePfadUndExt(ByVal Pfad As String) As String
            Return FilenameOnly(Pfad, True)
        End Function

        ''' <summary>Ordner der Datei mit Trennzeichen am Ende.</summary>
        Public Function FolderNameFromFilename(ByVal Datei As String) As String
            Return Datei.Substring(0, LetzterTrenner(Datei) + 1)
        End Function

        Public Function LastFoldername(ByVal Ordner As String) As String
            Return FilenameOnly(Ordner.TrimEnd("\"c, "/"c))
        End Function

        ''' <summary>Macht aus dem Text einen gültigen Dateinamen mit höchstens MaxLaenge Zeichen.</summary>
        Public Function ErstellDateiname(ByVal Text As String, Optional ByVal MaxLaenge As Integer = 255, Optional ByVal Option3 As Boolean = False) As String
            For Each Zeichen As Char In "\/:*?""<>|" & New String(IO.Path.GetInvalidFileNameChars)
                Text = Text.Replace(Zeichen, "_"c)
            Next
            Return TextMaxLaenge(Text, MaxLaenge)
        End Function

        Public Function TextMaxLaenge(ByVal Text As String, ByVal MaxLaenge As Integer) As String
            If Len(Text) > MaxLaenge Then Return Strings.Left(Text, MaxLaenge)
            Return If(Text, "")
        End Function

        ''' <summary>Öffnet Datei oder Adresse mit dem zugeordneten Programm (Linux: xdg-open).</summary>
        Public Sub ShellwithAssociated(ByVal Datei As String)
            Try
                If IO.Path.DirectorySeparatorChar = "/"c Then
                    Process.Start("xdg-open", """" & If(Datei.Contains("://"), Datei, Nativ(Datei)) & """")
                Else
                    Process.Start(New ProcessStartInfo(Datei) With {.UseShellExecute = True})
                End If
            Catch
            End Try
        End Sub

        ' Pfad ohne "\" für Bibliotheken, die am Dateisystem vorbei Pfade zerlegen.
        Private Function Nativ(ByVal Pfad As String) As String
            If IO.Path.DirectorySeparatorChar = "/"c Then Return Pfad.Replace("\"c, "/"c)
            Return Pfad
        End Function
#End Region

#Region "Laufwerke"
        ''' <summary>Laufwerke, z.B. "C:" (unter Linux die Einhängepunkte).</summary>
        Public Function GetDrivesList() As String()
            Return IO.DriveInfo.GetDrives.Select(Function(D) If(D.Name.Length > 1, D.Name.TrimEnd("\"c), D.Name)).ToArray
        End Function

        Public Function GetDriveInfos(ByVal Laufwerk As String) As DrvIfo
            Dim Info As New DrvIfo With {.DriveType = IO.DriveType.NoRootDirectory}
            Try
                Info.DriveType = New IO.DriveInfo(Laufwerk).DriveType
            Catch
            End Try
            Return Info
        End Function

        ''' <summary>UNC-Pfad eines verbundenen Netzlaufwerks mit "\" am Ende, sonst "".</summary>
        Public Function UNCPathFromDriveLetter(ByVal Laufwerk As String) As String
            Dim Pfad As String = GBReg.ReadString(HKey.HKCU, "Network\" & Strings.Left(Laufwerk, 1), "RemotePath", "")
            Return If(Pfad = "", "", MitBS(Pfad))
        End Function
#End Region

#Region "Verschlüsselung"
        ''' <summary>
        ''' AES-128 (Schlüssel und IV aus dem Kennwort), Ergebnis Base64. Gleicher Text ergibt gleiches
        ''' Ergebnis: die Tabelle UNC vergleicht verschlüsselte Rechnernamen.
        ''' </summary>
        Public Function EncryptString128Bit(ByVal Klartext As String, ByVal Kennwort As String, Optional ByVal Zeilenumbruch As Boolean = False) As String
            Dim Daten() As Byte = Text.Encoding.UTF8.GetBytes(If(Klartext, ""))
            Using A As Security.Cryptography.Aes = AesMit(Kennwort)
                Return Convert.ToBase64String(A.CreateEncryptor.TransformFinalBlock(Daten, 0, Daten.Length),
                                              If(Zeilenumbruch, Base64FormattingOptions.InsertLineBreaks, Base64FormattingOptions.None))
            End Using
        End Function

        ''' <summary>Umkehrung von EncryptString128Bit, "" bei falschem Kennwort.</summary>
        Friend Function DecryptString128Bit(ByVal Verschluesselt As String, ByVal Kennwort As String) As String
            Try
                Dim Daten() As Byte = Convert.FromBase64String(Verschluesselt)
                Using A As Security.Cryptography.Aes = AesMit(Kennwort)
                    Return Text.Encoding.UTF8.GetString(A.CreateDecryptor.TransformFinalBlock(Daten, 0, Daten.Length))
                End Using
            Catch
                Return ""
            End Try
        End Function

        Private Function AesMit(ByVal Kennwort As String) As Security.Cryptography.Aes
            Dim A As Security.Cryptography.Aes = Security.Cryptography.Aes.Create()
            Using H As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
                A.Key = H.ComputeHash(Text.Encoding.UTF8.GetBytes(If(Kennwort, "")))
                A.IV = H.ComputeHash(A.Key)
            End Using
            Return A
        End Function
#End Region

#Region "ZIP"
        ' Einträge liegen flach unter ihrem Dateinamen; mit Kennwort WinZip-AES 256 wie in den Xceed-Aufrufen.
        Private Sub Hinzufuegen(ByVal ZipDatei As String, ByVal Dateien As IEnumerable, ByVal Kennwort As String)
            Try
                Using Zip As New ZipFile(Nativ(ZipDatei))
                    If Kennwort <> "" Then
                        Zip.Password = Kennwort
                        Zip.Encryption = EncryptionAlgorithm.WinZipAes256
                    End If
                    For Each Datei As String In Dateien
                        If IO.File.Exists(Datei) Then Zip.UpdateEntry(FilenameOnly(Datei), IO.File.ReadAllBytes(Datei))
                    Next
                    Zip.Save()
                End Using
            Catch
            End Try
        End Sub

        ' Eintrag "" = der erste Eintrag.
        Private Sub Entpacken(ByVal ZipDatei As String, ByVal Eintrag As String, ByVal Ziel As String, ByVal Kennwort As String)
            Dim Angelegt As Boolean = False
            Try
                Using Zip As ZipFile = ZipFile.Read(Nativ(ZipDatei))
                    Dim E As ZipEntry = If(Eintrag = "", Zip.Entries.FirstOrDefault, Zip(Eintrag.Replace("\"c, "/"c)))
                    If E Is Nothing Then Exit Sub
                    MakeDir(FolderNameFromFilename(Ziel))
                    Using Fs As IO.FileStream = IO.File.Create(Ziel)
                        Angelegt = True
                        E.ExtractWithPassword(Fs, Kennwort)
                    End Using
                End Using
            Catch
                If Angelegt Then DeleteFile(Ziel)
            End Try
        End Sub

        Public Sub ZippOneFile(ByVal Datei As String, ByVal ZipDatei As String, Optional ByVal Option3 As Boolean = False, Optional ByVal Option4 As Boolean = False)
            Hinzufuegen(ZipDatei, {Datei}, "")
        End Sub

        Public Sub UnzippOneFile(ByVal ZipDatei As String, ByVal ZielDatei As String, Optional ByVal Option3 As Boolean = False, Optional ByVal Option4 As Boolean = False)
            Entpacken(ZipDatei, "", ZielDatei, "")
        End Sub

        Public Sub ZIPP_Eine_DateiHinzufuegen(ByVal ZipDatei As String, ByVal Datei As String, ByVal Kennwort As String)
            Hinzufuegen(ZipDatei, {Datei}, Kennwort)
        End Sub

        Public Sub ZIPP_Mehrere_DateienHinzufuegen(ByVal ZipDatei As String, ByVal Dateien As ArrayList, ByVal Kennwort As String)
            Hinzufuegen(ZipDatei, Dateien, Kennwort)
        End Sub

        ''' <summary>Entpackt den Eintrag mit dem Namen der Zieldatei nach ZielDatei.</summary>
        Public Sub ZIPP_Entpacke_Bestimmte_Datei(ByVal ZipDatei As String, ByVal ZielDatei As String, ByVal Kennwort As String)
            Entpacken(ZipDatei, FilenameOnly(ZielDatei), ZielDatei, Kennwort)
        End Sub

        ''' <summary>Entpackt den Eintrag (Pfad im Archiv) mit seinem Pfad unter SessionTemp.</summary>
        Public Sub ZIPP_Entpacke_Mit_Pfad_in_Sessiontemp(ByVal ZipDatei As String, ByVal Eintrag As String, ByVal Kennwort As String)
            Entpacken(ZipDatei, Eintrag, SessionTemp & Eintrag, Kennwort)
        End Sub

        Public Sub ZIPP_Mehere_Dateien_Aus_Zip_Loeschen(ByVal ZipDatei As String, ByVal Eintraege As ArrayList)
            Try
                Using Zip As ZipFile = ZipFile.Read(Nativ(ZipDatei))
                    For Each Eintrag As String In Eintraege
                        If Zip(Eintrag.Replace("\"c, "/"c)) IsNot Nothing Then Zip.RemoveEntry(Eintrag.Replace("\"c, "/"c))
                    Next
                    Zip.Save()
                End Using
            Catch
            End Try
        End Sub
#End Region

    End Module

End Namespace
