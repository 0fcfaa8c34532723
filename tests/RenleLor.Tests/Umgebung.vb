Imports System.Reflection

' The program keeps its state in globals, so the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's own start-up work (My.MyApplication.Vorbereiten), on a database and cache in a folder
''' of the tests' own; and the raising of a control's event, as a user's action raises it.
''' </summary>
Public Module Umgebung

    Public ReadOnly Ordner As String = Path.Combine(Path.GetTempPath(), "RenleLorTest_" & Guid.NewGuid.ToString("N")) & "\"

    Private Bereit As Boolean

    ''' <summary>The main window as the program's code reaches it: its default instance.</summary>
    Public ReadOnly Property Hauptfenster As frmMain
        Get
            Return RenleLor.My.MyProject.Forms.frmMain
        End Get
    End Property

    Public Sub Starten()
        ' xunit runs the tests on changing threads; the windows made in one test stay usable in the next.
        Control.CheckForIllegalCrossThreadCalls = False
        If Bereit Then Return
        Directory.CreateDirectory(Ordner)
        Dim Einstellungen As New WP_Class1.GlobalSetting With {.Ordner_Datenbank = Ordner & "DB\"}
        Using Datei As New FileStream(Ordner & "GlobalSettings.xml", FileMode.Create)
            Call New Xml.Serialization.XmlSerializer(GetType(WP_Class1.GlobalSetting)).Serialize(Datei, Einstellungen)
        End Using
        CacheOrdner = Ordner & "Cache\"
        RenleLor.My.MyApplication.Vorbereiten(Ordner & "GlobalSettings.xml")
        Bereit = True
    End Sub

    ''' <summary>The first value of a query on the main database, through the program's GBDB.</summary>
    Public Function Wert(ByVal Abfrage As String) As Object
        Assert.True(GBDB.QueryDB(Abfrage), Abfrage)
        Dim Leser As Object = oDBr
        Wert = If(Leser.Read(), Leser(0), Nothing)
        Leser.Close()
    End Function

    ''' <summary>Raises the named event of a control or item with the given arguments.</summary>
    Public Sub Ausloesen(ByVal Quelle As Object, ByVal Ereignis As String, Optional ByVal Argumente As EventArgs = Nothing)
        Dim Typ As Type = Quelle.GetType
        Dim Feld As FieldInfo = Nothing
        Do While Feld Is Nothing And Typ IsNot Nothing
            Feld = Typ.GetField(Ereignis, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If Feld Is Nothing Then Feld = Typ.GetField("Event" & Ereignis, BindingFlags.Instance Or BindingFlags.NonPublic)
            Typ = Typ.BaseType
        Loop
        Dim Behandler As [Delegate] = TryCast(Feld.GetValue(Quelle), [Delegate])
        If Behandler IsNot Nothing Then Behandler.DynamicInvoke(Quelle, If(Argumente, EventArgs.Empty))
    End Sub

End Module
