Imports Microsoft.Win32

Namespace Global.GB_Helper

    ''' <summary>Registry; wo HKLM nicht beschreibbar ist (Mono ohne root), gilt HKCU.</summary>
    Public Module GBReg

        Private Function Schluessel(ByVal Wurzel As HKey, ByVal Pfad As String, ByVal Schreiben As Boolean) As RegistryKey
            Dim Basis As RegistryKey = Registry.CurrentUser
            If Wurzel = HKey.HKLM Then Basis = Registry.LocalMachine
            If Wurzel = HKey.HKClassesRoot Then Basis = Registry.ClassesRoot
            Try
                Return If(Schreiben, Basis.CreateSubKey(Pfad), Basis.OpenSubKey(Pfad))
            Catch
                Return Nothing
            End Try
        End Function

        Private Function Lesen(ByVal Wurzel As HKey, ByVal Pfad As String, ByVal Name As String) As Object
            Dim Wert As Object = Nothing
            Using K As RegistryKey = Schluessel(Wurzel, Pfad, False)
                If K IsNot Nothing Then Wert = K.GetValue(Name)
            End Using
            If Wert Is Nothing AndAlso Wurzel <> HKey.HKCU Then Wert = Lesen(HKey.HKCU, Pfad, Name)
            Return Wert
        End Function

        Private Sub Schreiben(ByVal Wurzel As HKey, ByVal Pfad As String, ByVal Name As String, ByVal Wert As Object, ByVal Art As RegistryValueKind)
            Try
                Using K As RegistryKey = Schluessel(Wurzel, Pfad, True)
                    K.SetValue(Name, Wert, Art)
                End Using
            Catch
                If Wurzel <> HKey.HKCU Then Schreiben(HKey.HKCU, Pfad, Name, Wert, Art)
            End Try
        End Sub

        Public Function ReadString(ByVal Wurzel As HKey, ByVal Pfad As String, ByVal Name As String, Optional ByVal Standard As String = "") As String
            Dim Wert As Object = Lesen(Wurzel, Pfad, Name)
            Return If(Wert Is Nothing, Standard, CStr(Wert))
        End Function

        Public Function ReadDWord(ByVal Wurzel As HKey, ByVal Pfad As String, ByVal Name As String, Optional ByVal Standard As Integer = 0) As Integer
            Dim Wert As Object = Lesen(Wurzel, Pfad, Name)
            Return If(Wert Is Nothing, Standard, CInt(Wert))
        End Function

        Public Sub WriteString(ByVal Wurzel As HKey, ByVal Pfad As String, ByVal Name As String, ByVal Wert As String)
            Schreiben(Wurzel, Pfad, Name, Wert, RegistryValueKind.String)
        End Sub

        Public Sub WriteDWord(ByVal Wurzel As HKey, ByVal Pfad As String, ByVal Name As String, ByVal Wert As Integer)
            Schreiben(Wurzel, Pfad, Name, Wert, RegistryValueKind.DWord)
        End Sub

    End Module

End Namespace
