' Compresses each .dscdb file in the configured database folder on a background thread while a
' form shows progress. Loading the form sets its translated texts, resets state and starts a
' one-shot timer. That timer's tick collects the files, starts the worker and enables cancelling
' and a watch timer. The worker and the watch timer share only fields: progress, a finished flag
' and a cancel flag, and the watch timer closes the form once the worker finishes.
Imports System.IO
Imports System.Threading

Public Class frm_DBOptimieren

    Private FL As ArrayList
    ''' <summary>
    ''' Set by the worker when its loop ends; the watch timer polls it to close the form.
    ''' </summary>
    Dim OptimierungBeendet As Boolean
    Private OptimierungAbbrechen As Boolean
    ''' <summary>
    ''' Percentage written by the worker thread and copied to the progress bar by the watch timer.
    ''' </summary>
    Dim OptProgress As Int32

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CenterToParent()
        If Me.FontHeight < 14 Or Me.FontHeight > 16 Then GB_Helper.GBFunc.SchriftGroesseAnpassen(Me)
        'Sprachanpassung
        Text = GB_Helper.LangTxt(1250)
        LabelX1.Text = GB_Helper.LangTxt(1251)
        btn_Abbrechen.Text = GB_Helper.LangTxt(1252)
        ProgressBar1.Value = 0 : OptProgress = 0
        OptimierungBeendet = False
        btn_Abbrechen.Enabled = False : OptimierungAbbrechen = False
        ' Work starts from this timer's tick rather than here, so the form is shown first.
        tmr_Load.Enabled = True
    End Sub

    Private Sub tmr_Load_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Load.Tick
        ' Disabled at once so the tick runs only once.
        tmr_Load.Enabled = False
        FL = New ArrayList
        Dim Files As String() = Directory.GetFiles(WP_Module1.GlobalSettings.Ordner_Datenbank, "*.dscdb", SearchOption.TopDirectoryOnly)
        ' With no matching files, UBound is -1 and nothing is added, so the worker finishes at
        ' once and the form closes.
        For c As Integer = 0 To UBound(Files) : FL.Add(Files(c)) : Next
        GB_Helper.GBReg.WriteDWord(GB_Helper.HKey.HKCU, "Software\DordaVia", "JRO.Engine.Error", 0)
        Dim th As New System.Threading.Thread(AddressOf Optimieren)
        With th
            .IsBackground = True : .Priority = ThreadPriority.Normal : .SetApartmentState(ApartmentState.STA) : .Start()
        End With
        btn_Abbrechen.Enabled = True
        tmr_Watch.Enabled = True
    End Sub

    Private Sub Optimieren()
        For i As Integer = 0 To FL.Count - 1
            ' Set before compressing file i: for i = 1 of 3 files it is 33, so the loop never
            ' reports 100.
            OptProgress = (i / FL.Count) * 100
            GB_Helper.GBDB.DBcompress(FL(i), "<DB_PASSWORD>")
            ' Cancel is checked only after a file is done, so the current file always finishes
            ' compressing.
            If OptimierungAbbrechen Then Exit For
        Next
        OptimierungBeendet = True
    End Sub

    Private Sub tmr_Watch_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_Watch.Tick
        If OptimierungBeendet Then
            tmr_Watch.Enabled = False : Me.Close()
        Else
            ' The bar is only ever raised, never lowered.
            If OptProgress > ProgressBar1.Value Then ProgressBar1.Value = OptProgress
        End If
    End Sub

    Private Sub btn_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Abbrechen.Click
        OptimierungAbbrechen = True : btn_Abbrechen.Enabled = False
    End Sub

    Private Sub frm_DBOptimieren_LocationChanged(sender As Object, e As EventArgs) Handles MyBase.LocationChanged
        WP_Module1.WP.FormEnsureVisible(Me)
    End Sub
End Class
