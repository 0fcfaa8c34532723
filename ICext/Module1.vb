' Extracts small and large icon images for a queue of files listed in a work file, processing one
' line at a time and removing each processed line from the front. A progress count is kept in an
' info file. A run-indicator file must keep existing: its absence, checked every 25 successful
' extractions, stops the process at once. After 1500 successes in one process, the remaining queue
' is saved and the same executable is started again with the same three arguments. When the queue
' is empty, the work and indicator files are deleted and the final count is written.
Option Explicit On

Imports System.IO
Imports System.Drawing.Imaging
Imports System.Text
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Module Module1
  ''' <summary>
  ''' Each queued line has the form "source¦dest16¦dest32".
  ''' </summary>
  Private ArrToDo As ArrayList 'Datei, in der die zu ziehenden Dateien stehen
  Private ArrFile As String
  Private mEXE As String
  Private InfoFile As String
  Private RunIndikator As String 'markiert, daß die Anwendung noch läuft

  Sub Main()
    Process.GetCurrentProcess.PriorityBoostEnabled = True
    Try
      Process.GetCurrentProcess.PriorityClass = ProcessPriorityClass.High
    Catch ex As Exception
    End Try

    ' The three arguments must come in this order. Quotes are stripped so that quoted paths
    ' containing spaces arrive as plain paths.
    ArrFile = Replace(My.Application.CommandLineArgs.Item(0), Chr(34), "")
    InfoFile = Replace(My.Application.CommandLineArgs.Item(1), Chr(34), "")
    RunIndikator = Replace(My.Application.CommandLineArgs.Item(2), Chr(34), "")

    ArrToDo = LoadArrayList(ArrFile)
    If ArrFile = "" Or InfoFile = "" Or RunIndikator = "" Then End

    mEXE = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"

    Dim IC As New cls_getIcons
    ' The count continues from the info file's text, so totals carry over across restarts; Val
    ' yields 0 for empty or non-numeric text.
    Dim InfoLine As Double = Val(File.ReadAllText(InfoFile, Encoding.Unicode))

    If ArrToDo.Count > 0 Then
      Dim zaehler As Double = 0.0
      Do While ArrToDo.Count > 0
        Dim Bearbeitungszug As String() = Split(ArrToDo.Item(0), "¦")
        If UBound(Bearbeitungszug) = 2 Then
          If IC.ExtractIcons(Bearbeitungszug(0), Bearbeitungszug(1), Bearbeitungszug(2)) Then
            zaehler += 1.0
            InfoLine += 1.0
            ' This is true only when InfoLine is a multiple of 25: for 50, 50/25 = 2 equals 50\25
            ' = 2, while for 51, 2.04 differs from 2.
            If InfoLine / 25 = CLng(InfoLine) \ 25 Then
              ' A missing indicator ends the process immediately, leaving the work file and info
              ' count as they were last saved.
              If Not File.Exists(RunIndikator) Then
                End
              Else
                Try
                  Dim SW As StreamWriter = New StreamWriter(InfoFile, False, Encoding.Unicode)
                  SW.WriteLine(Format(InfoLine, "###########0"))
                  SW.Close()
                Catch ex As Exception
                End Try
              End If
            End If
          End If
        End If

        ' The head item is removed whatever the outcome, so malformed lines and failed extractions
        ' are dropped rather than retried.
        ArrToDo.RemoveAt(0)

        ' zaehler counts only this process's successes. RestartMe never returns, because it ends
        ' the process after launching a new one.
        If zaehler >= 1500 Then 'ca. 15+ Minuten für 17.000 Icons
          Try
            Dim SW As StreamWriter = New StreamWriter(InfoFile, False, Encoding.Unicode)
            SW.WriteLine(Format(InfoLine, "###########0"))
            SW.Close()
          Catch ex As Exception
          End Try

          IC.Dispose()
          RestartMe()
        End If
      Loop
    End If

    'alles abgearbeitet, löschen und beenden
    Try
      ' Deleting the indicator file tells whoever watches it that the work is finished.
      File.Delete(ArrFile)
    Catch ex As Exception
    End Try

    Try
      File.Delete(RunIndikator)
    Catch ex As Exception
    End Try

    Try
      Dim SW As StreamWriter = New StreamWriter(InfoFile, False, Encoding.Unicode)
      SW.WriteLine(Format(InfoLine, "###########0"))
      SW.Close()
    Catch ex As Exception
    End Try

    IC.Dispose()
  End Sub

  Private Sub RestartMe()
    Try
      File.Delete(ArrFile)
    Catch ex As Exception
    End Try
    ' The current item was already removed, so the new instance resumes with the next one.
    SaveArrayList(ArrFile, ArrToDo)
    Process.Start(mEXE, Chr(34) & ArrFile & Chr(34) & " " & Chr(34) & InfoFile & Chr(34) & " " & Chr(34) & RunIndikator & Chr(34))
    End
  End Sub

  Private Sub SaveArrayList(ByVal path As String, ByVal arrayList As ArrayList)
    Try
      Dim file = New StreamWriter(path, False, Encoding.Unicode)
      For Each item As String In arrayList
        file.WriteLine(item.ToString)
      Next item
      file.Close()
    Catch ex As System.Exception
    End Try
  End Sub

  ''' <summary>
  ''' Returns an empty list if the file is missing or reading fails. Encoding detection lets it read
  ''' the Unicode text that SaveArrayList writes.
  ''' </summary>
  Private Function LoadArrayList(ByVal path As String) As ArrayList
    Dim returnList As ArrayList
    Try
      If Not IO.File.Exists(path) Then
        returnList = New ArrayList()
        Return returnList
      End If

      Dim file As IO.StreamReader
      file = New StreamReader(path, True)

      returnList = New ArrayList()
      Do
        Dim line As String = file.ReadLine
        ' In VB, comparing a string to Nothing with = is also true for "", so the first empty line
        ' ends the list.
        If line = Nothing Then
          Exit Do
        End If
        returnList.Add(line)
      Loop
      file.Close()
    Catch ex As Exception
      returnList = New ArrayList()
    End Try

    Return returnList
  End Function


End Module
