''' <summary>
''' Packs the file icons of an archiving run into the disc's first extended archive. frm_Archivieren unpacks it
''' from Tools5.cto beside a ToDo.dat (UTF-16: "preview folder|extended archive") and starts it once the icons
''' are made; it then waits for "Fertig" in Progress.nfo of the preview folder, which shows percents before.
''' </summary>
Module Module1

  Sub Main()
    Dim ToDo As String() = Split(File.ReadAllText(Path.Combine(My.Application.Info.DirectoryPath, "ToDo.dat")), "|")
    Dim Fortschritt As String = ToDo(0) & "Progress.nfo"
    ' ToDo.dat names "<id>.DSC3Extended1", but the program moves and reads "<id>.DSC3extended1" (one file on Windows).
    Dim Ziel As String = Replace(ToDo(1), ".DSC3Extended1", ".DSC3extended1")
    Try
      ' The icons are "<n>_16.png" and "<n>_32.png"; the drive icons beside them go into the second archive.
      Dim Symbole As String() = Array.FindAll(Directory.GetFiles(ToDo(0), "*_??.png"), Function(F) IsNumeric(Split(Path.GetFileName(F), "_")(0)))
      Dim Gezeigt As Integer = 0
      Using Archiv As New ZipArchive(File.Create(Ziel), ZipArchiveMode.Create)
        For i As Integer = 0 To Symbole.Length - 1
          Archiv.CreateEntryFromFile(Symbole(i), Path.GetFileName(Symbole(i)))
          If (i + 1) * 100 \ Symbole.Length > Gezeigt Then
            Gezeigt = (i + 1) * 100 \ Symbole.Length
            File.WriteAllText(Fortschritt, CStr(Gezeigt), Text.Encoding.ASCII)
          End If
        Next
      End Using
    Catch ex As Exception
    End Try
    ' Also after a failure, so the program stops waiting; after a cancel the preview folder is gone and nobody waits.
    Try
      File.WriteAllText(Fortschritt, "Fertig", Text.Encoding.ASCII)
    Catch ex As Exception
    End Try
  End Sub

End Module
