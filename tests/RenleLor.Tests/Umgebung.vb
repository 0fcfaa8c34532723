Imports System.Reflection

' The program keeps its state in globals, so the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's own start-up work (My.MyApplication.Vorbereiten), for each test class on a database, cache and
''' user settings in a folder of its own, with new windows; and the raising of a control's event, as a user's
''' action raises it.
''' </summary>
Public Module Umgebung

    Private Klasse As Type
    Private mOrdner As String

    ''' <summary>The folder of the current test class.</summary>
    Public ReadOnly Property Ordner As String
        Get
            Return mOrdner
        End Get
    End Property

    ''' <summary>The main window as the program's code reaches it: its default instance.</summary>
    Public ReadOnly Property Hauptfenster As frmMain
        Get
            Return RenleLor.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>Called by each test's constructor; a new test class gets a fresh start.</summary>
    Public Sub Starten()
        ' xunit runs the tests on changing threads; the windows made in one test stay usable in the next.
        Control.CheckForIllegalCrossThreadCalls = False
        Dim Aufrufer As Type = New StackFrame(1).GetMethod.DeclaringType
        If Aufrufer Is Klasse Then Return
        Klasse = Aufrufer

        ' The last class's workers end before its windows go (frmMain's StartTheThreads starts them anew).
        CancelAllThreads = True
        Threading.Thread.Sleep(500)
        Dim Fenster As Object = RenleLor.My.MyProject.Forms
        For Each Feld As FieldInfo In Fenster.GetType.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            Dim Offen As Form = TryCast(Feld.GetValue(Fenster), Form)
            If Offen IsNot Nothing Then
                Offen.Dispose()
                Feld.SetValue(Fenster, Nothing)
            End If
        Next

        If mOrdner IsNot Nothing Then Try : Directory.Delete(mOrdner, True) : Catch : End Try
        mOrdner = Path.Combine(Path.GetTempPath(), "RenleLorTest_" & Guid.NewGuid.ToString("N")) & "\"
        Directory.CreateDirectory(mOrdner)
        Dim Einstellungen As New WP_Class1.GlobalSetting With {.Ordner_Datenbank = mOrdner & "DB\"}
        Using Datei As New FileStream(mOrdner & "GlobalSettings.xml", FileMode.Create)
            Call New Xml.Serialization.XmlSerializer(GetType(WP_Class1.GlobalSetting)).Serialize(Datei, Einstellungen)
        End Using
        CacheOrdner = mOrdner & "Cache\"
        File.Delete(SessionTemp & "CurrentUserSettings.xml")
        RenleLor.My.MyApplication.Vorbereiten(mOrdner & "GlobalSettings.xml")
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
