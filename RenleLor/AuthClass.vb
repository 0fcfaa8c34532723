Imports System.Security
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions

Public Structure ProductSettings
    Dim Neuinstallation As Boolean
    Dim SkinLizenz As Integer
    Dim NetworkLizenz As Integer
End Structure
Public Structure StartupData
    Dim DATABASESERVER As String
    Dim DATABASE As String
    Dim DBUSER As String
    Dim DBPWD As String
    Dim DBSSPI As Boolean
    Dim DBTRUSTED_CONNECTION As Boolean
    Dim DBINTERNALSECURITY As Boolean
    Dim UNCSchreibRechteVorl As Boolean
End Structure
''' <summary>
''' Sequential layout matching the Windows TOKEN_USER and SID_AND_ATTRIBUTES records, so a native
''' token-information buffer can be marshalled into it. Sid is a pointer into that native buffer and
''' is only valid while the buffer is alive.
''' </summary>
<StructLayoutAttribute(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
 Public Structure TOKEN_USER
    Public User As SID_AND_ATTRIBUTES
End Structure

<StructLayoutAttribute(LayoutKind.Sequential, CharSet:=CharSet.Unicode)> _
Public Structure SID_AND_ATTRIBUTES
    Public Sid As IntPtr
    Public dwAttributes As Int32
End Structure

Public Structure Rechner
    Dim Lizenz_Nr As String
    Dim Computername As String
    Dim Prozessor As String
    Dim GUIDMachine As String
    Dim Betriebssystem As String
    Dim Festplattengroesse As String
    Dim Festplatten As String
    Dim Festplatte1Serial As String
    Dim Festplatte1Hex As String
    Dim Festplatte1HexE As String
    Dim Festplatte1Large As String
    Dim ArbeitsspeicherGesamt As String
    Dim ArbeitsspeicherVerfügbar As String
    Dim Netzwerkkarte As String
    Dim WindowsSeriennummer As String
    Dim OfficeSerialNumber As String
    Dim isVirtualMachine As Boolean
    Dim VirtualMachines As String
End Structure

Namespace WorkingWithGuids
    Namespace WindowsGuids
        Module classGUIDs

            Public Structure GuidDefinition
                Dim GuidName As String
                Dim Guid As Guid
                Dim Description As String
            End Structure

            ''' <summary>
            ''' Derives a GUID from a name deterministically. MakeNamespaceGuid first turns the name
            ''' into a namespace GUID. SHA-1 is then computed over the 16 namespace bytes followed
            ''' by the name as big-endian UTF-16. The first 16 of the 20 hash bytes become the GUID,
            ''' with no version or variant bits set. The same name always gives the same GUID, and
            ''' invalid names raise the exceptions thrown by MakeNamespaceGuid.
            ''' </summary>
            Public Function CreateGuid( _
               ByVal Name As String) _
               As System.Guid
                Dim nsGuid As Guid

                nsGuid = _
                   MakeNamespaceGuid(Name)

                ' Hash namespace and name
                Dim nhash As SHA1CryptoServiceProvider = New SHA1CryptoServiceProvider()
                nhash.Initialize()
                ' TransformBlock adds the namespace bytes without finishing the hash.
                ' TransformFinalBlock appends the name and completes it, and only after that call
                ' is Hash filled.
                nhash.TransformBlock(nsGuid.ToByteArray(), _
                   0, nsGuid.ToByteArray.Length, Nothing, 0)
                nhash.TransformFinalBlock( _
                   System.Text.Encoding.BigEndianUnicode.GetBytes(Name), _
                   0, System.Text.Encoding.BigEndianUnicode.GetBytes(Name).Length)

                ' Get hash result after transform
                Dim nhashvalue( _
                   CInt(nhash.HashSize / 8) - 1) As Byte

                nhashvalue = nhash.Hash
                nhash.Clear()

                ' A GUID holds 16 bytes, so the last 4 of the 20 SHA-1 bytes are dropped.
                Dim guidBytes(15) As Byte
                Array.Copy(nhashvalue, guidBytes, 16)
                Return New Guid(guidBytes)

            End Function

            ''' <summary>
            ''' Builds the namespace GUID from the name alone. It rejects dashes and GUID-like
            ''' names, hashes the ASCII bytes with SHA-1 and keeps the first 16 bytes. ASCII
            ''' encoding turns every non-ASCII character into ?, so names that differ only in such
            ''' characters share one namespace GUID.
            ''' </summary>
            Private Function MakeNamespaceGuid( _
               ByVal name As String) _
               As System.Guid

                If (InStr(1, name, "-") > 0) Then
                    Throw New Exception( _
                       "Name space cannot contain dashes.")
                End If

                ' There are no separators between the groups and the pattern is anchored only at
                ' the start. Any name beginning with 32 characters from these classes, such as a
                ' GUID written without dashes, is therefore rejected.
                Dim testGuid As New Regex( _
                   "^[a-z,A-Z,0-9]{8}[a-z,A-Z,0-9]{4}[a-z,A-Z,0-9]{4}[a-z,A-Z,0-9]{4}[a-z,A-Z,0-9]{12}")

                If (testGuid.IsMatch(name)) Then
                    Throw New Exception( _
                       "Can not pass Guid as name, requires an actual text string.")
                End If

                ' Convert name to a byte array in ASCII
                Dim byteName As System.Byte() = _
                   System.Text.Encoding.ASCII.GetBytes(name)

                Dim nhash As SHA1CryptoServiceProvider = New SHA1CryptoServiceProvider()

                nhash.Initialize()
                nhash.TransformFinalBlock( _
                   byteName, 0, byteName.Length)

                ' Get hash result after transform
                Dim nhashvalue( _
                   CInt(nhash.HashSize / 8) - 1) As Byte

                nhashvalue = nhash.Hash
                nhash.Clear()

                Dim guidBytes(15) As Byte
                Array.Copy(nhashvalue, guidBytes, 16)
                Return New Guid(guidBytes)

            End Function
        End Module
    End Namespace
End Namespace
