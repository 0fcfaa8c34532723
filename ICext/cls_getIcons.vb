' Renders a file's shell icon into two PNG files, 16×16 and 32×32. For each size, SHGetFileInfo
' puts an icon handle into a shared SHFILEINFO field. The handle is wrapped with Icon.FromHandle,
' drawn onto a bitmap of that size, and saved. DestroyIcon then releases the handle. Any caught
' error jumps to one exit point. There, sources ending in "ico" are retried from the start a
' limited number of times. Otherwise the method cleans up and reports success as a Boolean.
Option Explicit On


Imports System.Drawing
Imports System.IO
Imports System.Runtime.InteropServices

Public Class cls_getIcons
    Implements IDisposable

    'Track whether Dispose has been called.
    Protected disposed As Boolean = False

    Private managedResource As System.ComponentModel.Component
    Private unmanagedResource As IntPtr

    'weitere Constanten
    Const SHGFI_ICON As UInt32 = &H100
    Const SHGFI_LARGEICON As UInt32 = &H0
    Const SHGFI_SMALLICON As UInt32 = &H1
    '

    Dim hImgSmall As IntPtr = New IntPtr() 'the handle to the system image list
    Dim hImgLarge As IntPtr = New IntPtr() 'the handle to the system image list

    ''' <summary>
    ''' This field is shared across calls and reused for both sizes. It is reset at the start of
    ''' every attempt.
    ''' </summary>
    Dim shinfo As SHFILEINFO

    ''' <summary>
    ''' The sequential layout and fixed 260 and 80 character buffers define the size that
    ''' Marshal.SizeOf passes as cbSizeFileInfo.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        ' : icon
        Public iIcon As IntPtr
        ' : iicon
        Public dwAttributes As UInt32
        '  : SFGAO_ flags
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> _
        Public szDisplayName As [String]
        ' : display name (or path)
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> _
        Public szTypeName As [String]
        ' : type name
    End Structure

        'Deklaration der WinApi-Funktion
    <DllImport("shell32.dll")> _
    Private Shared Function SHGetFileInfo(ByVal pszPath As String, ByVal  _
            dwFileAttributes As UInt32, ByRef psfi As SHFILEINFO, ByVal cbSizeFileInfo As UInt32, _
            ByVal uFlags As UInt32) As IntPtr
    End Function

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Dispose(True) has an empty body here, so disposing releases nothing held by this class.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
        Finalize()
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)

    End Sub

  ''' <summary>
  ''' Returns True only when both PNGs were written. Exceptions from Save are not caught here; they
  ''' leave the method after the Finally blocks release the bitmap.
  ''' </summary>
  Public Function ExtractIcons(ByVal SourceFile As String, ByVal Dest16Png As String, ByVal Dest32Png As String) As Boolean

    Dim bFehler As Boolean
    Dim FehlerCounter As Integer = 0

' This label is the retry target. Each attempt starts with fresh structures and buffers prefilled
' with 260 and 80 null characters.
Versuch: hImgSmall = New IntPtr()
    hImgLarge = New IntPtr()
    shinfo = New SHFILEINFO()
    shinfo.szDisplayName = New [String](Chr(0), 260)
    shinfo.szTypeName = New [String](Chr(0), 80)

    Dim PIC16 As Icon = Nothing
    Dim PIC32 As Icon = Nothing

    Dim sFile As String = SourceFile
    bFehler = False

    If sFile.Contains(" ") Then

    End If

#Region "Note: This Code is for the Error handling purpose from Corrupted file or invalid file type"

    Try 'Fehler -> Icon

      ' SHGFI_ICON makes the shell place a new icon handle in shinfo.hIcon. The returned value is
      ' stored but not read afterwards.
      hImgSmall = SHGetFileInfo(sFile, 0, shinfo, CUInt(Marshal.SizeOf(shinfo)), SHGFI_ICON Or SHGFI_SMALLICON)
    Catch ex As Exception
      bFehler = True
    End Try

    If bFehler Then GoTo pnged
    PIC16 = Nothing
    Try
      ' The resource icon is disposed immediately below and replaced. Only a failure to construct
      ' it affects the result.
      PIC16 = New Icon(My.Resources.ico_unbekannt_16, 16, 16)
    Catch ex As Exception
      bFehler = True
    End Try

    If bFehler Then GoTo pnged


    Try
      PIC16.Dispose()
      ' FromHandle does not take ownership of the handle, which is why DestroyIcon is called on
      ' shinfo.hIcon later.
      PIC16 = System.Drawing.Icon.FromHandle(shinfo.hIcon)
    Catch ex As Exception
      bFehler = True
    End Try

    If bFehler Then GoTo pnged


    '""""" PNG /"""""

    ' weitere Grafikformate als Bild zum Schreiben öffnen
    Dim BILD As New Bitmap(16, 16)

    Dim PICDraw As Graphics = Graphics.FromImage(BILD)
    PICDraw.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

    Try
      PICDraw.DrawIcon(PIC16, 0, 0)
    Catch ex As Exception
      bFehler = True
      PICDraw.Dispose()
      BILD.Dispose()
    End Try

    If bFehler Then GoTo pnged


    ' Bild ausgeben als ...
    Try
      BILD.Save(Dest16Png, System.Drawing.Imaging.ImageFormat.Png)
    Finally
      PICDraw.Dispose()
      BILD.Dispose()
    End Try

    ' The small icon's handle is freed before the next call overwrites hIcon.
    DestroyIcon(shinfo.hIcon)
    shinfo.hIcon = IntPtr.Zero

    Try
      ' SHGFI_LARGEICON is zero, so SHGFI_ICON alone already requests the large icon.
      hImgLarge = SHGetFileInfo(sFile, 0, shinfo, CUInt(Marshal.SizeOf(shinfo)), SHGFI_ICON)
    Catch ex As Exception
      bFehler = True
    End Try

    If bFehler Then GoTo pnged
    PIC32 = Nothing
    Try
      PIC32 = New Icon(My.Resources.ico_unbekannt_32, 32, 32)
    Catch ex As Exception
      bFehler = True
    End Try

    If bFehler Then GoTo pnged
    Try
      PIC32.Dispose()
      PIC32 = System.Drawing.Icon.FromHandle(shinfo.hIcon)
    Catch ex As Exception
      bFehler = True
    End Try

    If bFehler Then GoTo pnged

    Dim bild32 As New Bitmap(32, 32)

    Dim PIC32draw As Graphics = Graphics.FromImage(bild32)

    PIC32draw.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

    Try
      PIC32draw.DrawIcon(PIC32, 0, 0)
    Catch ex As Exception
      bFehler = True
      PIC32draw.Dispose()
      bild32.Dispose()
    End Try

    If bFehler Then GoTo pnged
    Try
      bild32.Save(Dest32Png, System.Drawing.Imaging.ImageFormat.Png)
    Finally
      PIC32draw.Dispose()
      bild32.Dispose()
    End Try

''''' PNG die zweite

pnged:

    ' Only failures on sources ending in "ico", in any letter case, are retried. FehlerCounter
    ' values 0 to 4 allow a retry, so there are at most six attempts.
    If bFehler And LCase(Right(SourceFile, 3)) = "ico" And FehlerCounter < 5 Then
      FehlerCounter += 1
      ' The printed attempt number is FehlerCounter + 1, so the first retry reports attempt 2.
      Console.WriteLine("Fehlericon " & Format((FehlerCounter + 1), "") & ". Versuch: " & sFile)
      If PIC16 IsNot Nothing Then PIC16.Dispose()
      If PIC32 IsNot Nothing Then PIC32.Dispose()
      DestroyIcon(shinfo.hIcon)
      GoTo Versuch
    End If

#End Region

    If PIC16 IsNot Nothing Then PIC16.Dispose()
    If PIC32 IsNot Nothing Then PIC32.Dispose()
    PIC16 = Nothing
    PIC32 = Nothing


    ' This releases whichever handle the last SHGetFileInfo call left in shinfo. After success,
    ' that is the large icon's handle.
    DestroyIcon(shinfo.hIcon)

    Return Not bFehler

  End Function
  Private Declare Function DestroyIcon Lib "user32.dll"  _
          (ByVal hIcon As IntPtr) As Boolean

End Class
