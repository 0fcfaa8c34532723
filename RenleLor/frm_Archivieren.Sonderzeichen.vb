' Encodes text so that control characters, double and single quotes, asterisks, square brackets,
' commas, DEL and a few high codes become numeric tokens such as <#39>, and decodes those tokens
' again. Remove_Sonderzeichen3 to 7 share one body, except that 4 and 5 wait 50 ms in their
' exception handler. Each encoder caps input at 30000 characters, may call RamMinimize when the
' working set is large, encodes, and can then trim to a length without leaving a broken token at
' the end. Restore_Sonderzeichen turns every complete token back into its character.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Imports Leadtools
Imports Leadtools.Codecs
Imports Leadtools.Drawing
Imports Leadtools.ImageProcessing
Imports Leadtools.ImageProcessing.Color
Imports TXTextControl.Web
Imports C1.Win.C1FlexGrid
Imports System.Management
Imports System.Threading
Imports Xceed.Compression
Imports Xceed.Zip
Imports Xceed.FileSystem
Imports System.Data.OleDb
Imports DevComponents
Imports System.Data.SqlClient


Partial Public Class frm_Archivieren
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Returns Text with special characters written as &lt;#n&gt; tokens, where n is the character
    ''' code. LeerzeichenErhalten = False also encodes spaces. MaxTextLaenge &gt; 0 limits the
    ''' result. NurFehlerAbfangen = True encodes only null characters and single quotes.
    ''' </summary>
    Private Function Remove_Sonderzeichen3(ByVal Text As String, Optional ByVal LeerzeichenErhalten As Boolean = True, Optional ByVal MaxTextLaenge As Integer = 0, Optional ByVal NurFehlerAbfangen As Boolean = False) As String
        Dim RC As String = Text
        ' Input is cut to 30000 characters before encoding, so the encoded result can still be
        ' several times longer.
        If Len(RC) > 30000 Then
            RC = Strings.Left(RC, 30000)
        End If

        Dim CI As Double

        ' The working set is rounded to whole megabytes. For example, 400.4 MB rounds to 400 and
        ' does not trigger RamMinimize, while 400.6 rounds to 401 and does.
        Dim Speicher = Math.Round(My.Application.Info.WorkingSet / 1024 / 1024, 0)
        If Speicher > 400 Then
            RamMinimize()
        End If

        Try
            If NurFehlerAbfangen = False Then
                ' CR+LF pairs are encoded first as one unit. Any lone CR or LF that remains is
                ' encoded later by the loop.
                If RC.Contains(Constants.vbCrLf) = True Then
                    RC = Replace(RC, Constants.vbCrLf, "<#13><#10>")
                End If
                ' In full mode, null characters are dropped rather than encoded, so
                ' Restore_Sonderzeichen cannot bring them back.
                If RC.Contains(vbNullChar) = True Then
                    RC = Replace(RC, vbNullChar, "")
                End If

                ' The codes for '<', '#' and '>' (60, 35, 62) and the digits are not in this list.
                ' Tokens written earlier in the pass therefore never get encoded a second time.
                For CI = 0 To 255
                    Select Case CI
                        Case 0 To 31, 34, 39, 42, 91, 93, 127, 129, 141, 143, 144, 157, 44, 39
                            If RC.Contains(Chr(CI)) = True Then
                                ' Format with an empty pattern gives the plain number. A single
                                ' quote becomes <#39> and a comma becomes <#44>. For codes above
                                ' 127, Chr maps the number through the current ANSI code page.
                                RC = Replace(RC, Chr(CI), "<#" & Format(CI, "") & ">")
                            End If
                    End Select
                Next
            Else
                'Nur die schädlichsten Sonderzeichen ersetzen

                If InStr(RC, vbNullChar) > 0 Then
                    ' This light mode keeps null characters as <#0> instead of dropping them, and
                    ' leaves every other character alone.
                    RC = Replace(RC, vbNullChar, "<#0>")
                End If
                If InStr(RC, "'") > 0 Then
                    RC = Replace(RC, "'", "<#39>")
                End If
            End If

            If LeerzeichenErhalten = False Then
                ' Spaces are encoded last, so only spaces in the original text are affected. The
                ' tokens themselves contain no spaces.
                RC = Replace(RC, " ", "<#32>")
            End If
        Catch ex As Exception
            ' Any exception during encoding makes the whole result empty, and the length step
            ' below then works on an empty string.
            RC = ""
        End Try

        If MaxTextLaenge > 0 Then
            ' If a token would start exactly at the last allowed position, the text is cut just
            ' before it. For example, with a limit of 5 and "abcd<#39>", Mid(RC, 5, 2) is "<#", so
            ' RC becomes "abcd".
            If Mid(RC, MaxTextLaenge, 2) = "<#" Then RC = Strings.Left(RC, MaxTextLaenge - 1)
            RC = GB_Helper.GBFF.TextMaxLaenge(RC, MaxTextLaenge)
            ' After TextMaxLaenge is called, the last "<#" is searched for to find a token that
            ' the limit may have cut in two.
            Dim TokenAnfang As Integer = InStrRev(RC, "<#")
            If TokenAnfang > 0 Then
                Dim TokenEnde As Integer = InStr(TokenAnfang, RC, ">")

                ' The tail is removed only when it has no closing ">" and holds nothing but
                ' digits, or nothing at all. For example, "ab<#3" keeps its "3" after "<#", so it
                ' becomes "ab". A complete "<#39>" is left alone.
                If TokenEnde = 0 AndAlso Not (Mid(RC, TokenAnfang + 2) Like "*[!0-9]*") Then
                    RC = Strings.Left(RC, TokenAnfang - 1)
                End If
            End If
        End If
        Return RC
    End Function

    ''' <summary>
    ''' Identical encoding and trimming to Remove_Sonderzeichen3. The only difference is in the
    ''' exception handler.
    ''' </summary>
    Private Function Remove_Sonderzeichen4(ByVal Text As String, Optional ByVal LeerzeichenErhalten As Boolean = True, Optional ByVal MaxTextLaenge As Integer = 0, Optional ByVal NurFehlerAbfangen As Boolean = False) As String
        Dim RC As String = Text
        If Len(RC) > 30000 Then
            RC = Strings.Left(RC, 30000)
        End If

        Dim CI As Double

        Dim Speicher = Math.Round(My.Application.Info.WorkingSet / 1024 / 1024, 0)
        If Speicher > 400 Then
            RamMinimize()
        End If

        Try
            If NurFehlerAbfangen = False Then
                If RC.Contains(Constants.vbCrLf) = True Then
                    RC = Replace(RC, Constants.vbCrLf, "<#13><#10>")
                End If
                If RC.Contains(vbNullChar) = True Then
                    RC = Replace(RC, vbNullChar, "")
                End If

                For CI = 0 To 255
                    Select Case CI
                        Case 0 To 31, 34, 39, 42, 91, 93, 127, 129, 141, 143, 144, 157, 44, 39
                            If RC.Contains(Chr(CI)) = True Then
                                RC = Replace(RC, Chr(CI), "<#" & Format(CI, "") & ">")
                            End If
                    End Select
                Next
            Else
                'Nur die schädlichsten Sonderzeichen ersetzen

                If InStr(RC, vbNullChar) > 0 Then
                    RC = Replace(RC, vbNullChar, "<#0>")
                End If
                If InStr(RC, "'") > 0 Then
                    RC = Replace(RC, "'", "<#39>")
                End If
            End If

            If LeerzeichenErhalten = False Then
                RC = Replace(RC, " ", "<#32>")
            End If
        Catch ex As Exception
            ' The pause of 50 ms delays the return of the empty result after a failure.
            System.Threading.Thread.Sleep(50)
            RC = ""
        End Try

        If MaxTextLaenge > 0 Then
            ' This uses the same token-boundary trimming as Remove_Sonderzeichen3, with the same
            ' example: a limit of 5 on "abcd<#39>" gives "abcd".
            If Mid(RC, MaxTextLaenge, 2) = "<#" Then RC = Strings.Left(RC, MaxTextLaenge - 1)
            RC = GB_Helper.GBFF.TextMaxLaenge(RC, MaxTextLaenge)
            Dim TokenAnfang As Integer = InStrRev(RC, "<#")
            If TokenAnfang > 0 Then
                Dim TokenEnde As Integer = InStr(TokenAnfang, RC, ">")

                If TokenEnde = 0 AndAlso Not (Mid(RC, TokenAnfang + 2) Like "*[!0-9]*") Then
                    RC = Strings.Left(RC, TokenAnfang - 1)
                End If
            End If
        End If
        Return RC
    End Function

    ''' <summary>
    ''' Same behaviour as Remove_Sonderzeichen4, including the 50 ms pause before an empty result on
    ''' exception.
    ''' </summary>
    Private Function Remove_Sonderzeichen5(ByVal Text As String, Optional ByVal LeerzeichenErhalten As Boolean = True, Optional ByVal MaxTextLaenge As Integer = 0, Optional ByVal NurFehlerAbfangen As Boolean = False) As String
        Dim RC As String = Text
        If Len(RC) > 30000 Then
            RC = Strings.Left(RC, 30000)
        End If

        Dim CI As Double

        Dim Speicher = Math.Round(My.Application.Info.WorkingSet / 1024 / 1024, 0)
        If Speicher > 400 Then
            RamMinimize()
        End If

        Try
            If NurFehlerAbfangen = False Then
                If RC.Contains(Constants.vbCrLf) = True Then
                    RC = Replace(RC, Constants.vbCrLf, "<#13><#10>")
                End If
                If RC.Contains(vbNullChar) = True Then
                    RC = Replace(RC, vbNullChar, "")
                End If

                For CI = 0 To 255
                    Select Case CI
                        Case 0 To 31, 34, 39, 42, 91, 93, 127, 129, 141, 143, 144, 157, 44, 39
                            If RC.Contains(Chr(CI)) = True Then
                                RC = Replace(RC, Chr(CI), "<#" & Format(CI, "") & ">")
                            End If
                    End Select
                Next
            Else
                'Nur die schädlichsten Sonderzeichen ersetzen

                If InStr(RC, vbNullChar) > 0 Then
                    RC = Replace(RC, vbNullChar, "<#0>")
                End If
                If InStr(RC, "'") > 0 Then
                    RC = Replace(RC, "'", "<#39>")
                End If
            End If

            If LeerzeichenErhalten = False Then
                RC = Replace(RC, " ", "<#32>")
            End If
        Catch ex As Exception
            ' This pause runs only when an exception is caught. The normal path returns without
            ' waiting.
            System.Threading.Thread.Sleep(50)
            RC = ""
        End Try

        If MaxTextLaenge > 0 Then
            If Mid(RC, MaxTextLaenge, 2) = "<#" Then RC = Strings.Left(RC, MaxTextLaenge - 1)
            RC = GB_Helper.GBFF.TextMaxLaenge(RC, MaxTextLaenge)
            Dim TokenAnfang As Integer = InStrRev(RC, "<#")
            If TokenAnfang > 0 Then
                Dim TokenEnde As Integer = InStr(TokenAnfang, RC, ">")

                If TokenEnde = 0 AndAlso Not (Mid(RC, TokenAnfang + 2) Like "*[!0-9]*") Then
                    RC = Strings.Left(RC, TokenAnfang - 1)
                End If
            End If
        End If
        Return RC
    End Function

    ''' <summary>
    ''' Same behaviour as Remove_Sonderzeichen3. On an exception it returns an empty string without
    ''' pausing.
    ''' </summary>
    Private Function Remove_Sonderzeichen6(ByVal Text As String, Optional ByVal LeerzeichenErhalten As Boolean = True, Optional ByVal MaxTextLaenge As Integer = 0, Optional ByVal NurFehlerAbfangen As Boolean = False) As String
        Dim RC As String = Text
        If Len(RC) > 30000 Then
            RC = Strings.Left(RC, 30000)
        End If

        Dim CI As Double

        Dim Speicher = Math.Round(My.Application.Info.WorkingSet / 1024 / 1024, 0)
        If Speicher > 400 Then
            RamMinimize()
        End If

        Try
            If NurFehlerAbfangen = False Then
                If RC.Contains(Constants.vbCrLf) = True Then
                    RC = Replace(RC, Constants.vbCrLf, "<#13><#10>")
                End If
                If RC.Contains(vbNullChar) = True Then
                    RC = Replace(RC, vbNullChar, "")
                End If

                For CI = 0 To 255
                    Select Case CI
                        Case 0 To 31, 34, 39, 42, 91, 93, 127, 129, 141, 143, 144, 157, 44, 39
                            If RC.Contains(Chr(CI)) = True Then
                                RC = Replace(RC, Chr(CI), "<#" & Format(CI, "") & ">")
                            End If
                    End Select
                Next
            Else
                'Nur die schädlichsten Sonderzeichen ersetzen

                If InStr(RC, vbNullChar) > 0 Then
                    RC = Replace(RC, vbNullChar, "<#0>")
                End If
                If InStr(RC, "'") > 0 Then
                    RC = Replace(RC, "'", "<#39>")
                End If
            End If

            If LeerzeichenErhalten = False Then
                RC = Replace(RC, " ", "<#32>")
            End If
        Catch ex As Exception
            ' The empty result still passes through the length check below, which leaves it empty.
            RC = ""
        End Try

        If MaxTextLaenge > 0 Then
            If Mid(RC, MaxTextLaenge, 2) = "<#" Then RC = Strings.Left(RC, MaxTextLaenge - 1)
            RC = GB_Helper.GBFF.TextMaxLaenge(RC, MaxTextLaenge)
            Dim TokenAnfang As Integer = InStrRev(RC, "<#")
            If TokenAnfang > 0 Then
                Dim TokenEnde As Integer = InStr(TokenAnfang, RC, ">")

                If TokenEnde = 0 AndAlso Not (Mid(RC, TokenAnfang + 2) Like "*[!0-9]*") Then
                    RC = Strings.Left(RC, TokenAnfang - 1)
                End If
            End If
        End If
        Return RC
    End Function

    ''' <summary>
    ''' Same behaviour as Remove_Sonderzeichen3. Output from any of the five encoders can be decoded
    ''' by Restore_Sonderzeichen.
    ''' </summary>
    Private Function Remove_Sonderzeichen7(ByVal Text As String, Optional ByVal LeerzeichenErhalten As Boolean = True, Optional ByVal MaxTextLaenge As Integer = 0, Optional ByVal NurFehlerAbfangen As Boolean = False) As String
        Dim RC As String = Text
        If Len(RC) > 30000 Then
            RC = Strings.Left(RC, 30000)
        End If

        Dim CI As Double

        Dim Speicher = Math.Round(My.Application.Info.WorkingSet / 1024 / 1024, 0)
        If Speicher > 400 Then
            RamMinimize()
        End If

        Try
            If NurFehlerAbfangen = False Then
                If RC.Contains(Constants.vbCrLf) = True Then
                    RC = Replace(RC, Constants.vbCrLf, "<#13><#10>")
                End If
                If RC.Contains(vbNullChar) = True Then
                    RC = Replace(RC, vbNullChar, "")
                End If

                For CI = 0 To 255
                    Select Case CI
                        Case 0 To 31, 34, 39, 42, 91, 93, 127, 129, 141, 143, 144, 157, 44, 39
                            If RC.Contains(Chr(CI)) = True Then
                                RC = Replace(RC, Chr(CI), "<#" & Format(CI, "") & ">")
                            End If
                    End Select
                Next
            Else
                'Nur die schädlichsten Sonderzeichen ersetzen

                If InStr(RC, vbNullChar) > 0 Then
                    RC = Replace(RC, vbNullChar, "<#0>")
                End If
                If InStr(RC, "'") > 0 Then
                    RC = Replace(RC, "'", "<#39>")
                End If
            End If

            If LeerzeichenErhalten = False Then
                RC = Replace(RC, " ", "<#32>")
            End If
        Catch ex As Exception
            RC = ""
        End Try

        ' With MaxTextLaenge = 0, the default, the encoded text is returned untrimmed, up to the
        ' expanded length of the 30000-character input.
        If MaxTextLaenge > 0 Then
            If Mid(RC, MaxTextLaenge, 2) = "<#" Then RC = Strings.Left(RC, MaxTextLaenge - 1)
            RC = GB_Helper.GBFF.TextMaxLaenge(RC, MaxTextLaenge)
            Dim TokenAnfang As Integer = InStrRev(RC, "<#")
            If TokenAnfang > 0 Then
                Dim TokenEnde As Integer = InStr(TokenAnfang, RC, ">")

                If TokenEnde = 0 AndAlso Not (Mid(RC, TokenAnfang + 2) Like "*[!0-9]*") Then
                    RC = Strings.Left(RC, TokenAnfang - 1)
                End If
            End If
        End If
        Return RC
    End Function


    ''' <summary>
    ''' Decodes &lt;#n&gt; tokens back to characters. It handles the token with the lowest position
    ''' first and repeats until no "&lt;#" remains or an opening "&lt;#" has no closing "&gt;".
    ''' </summary>
    Private Function Restore_Sonderzeichen(ByVal Text As String) As String
        Dim RC As String = Text
        Dim T As String = Text
        Dim ASC As Integer
        Dim TokenAnfang As Integer
        Dim TokenEnde As Integer
        Dim dr As String
        ' This first search only decides whether the loop runs at all. Inside the loop the search
        ' is repeated on the changed text.
        TokenAnfang = InStr(1, T, "<#")
        Do While TokenAnfang > 0
            TokenAnfang = InStr(1, T, "<#")
            If TokenAnfang > 0 Then
                ' The search for ">" starts just after "<", so it finds the closing bracket of
                ' this token.
                TokenEnde = InStr(TokenAnfang + 1, T, ">")
                If TokenEnde > 0 Then
                    dr = Mid(T, TokenAnfang, TokenEnde - TokenAnfang + 1)
                    ' The trailing ">" and then the leading "<#" are stripped. For example,
                    ' "<#39>" leaves "39".
                    dr = Strings.Left(dr, Len(dr) - 1)
                    dr = Strings.Right(dr, Len(dr) - 2)
                    ' Val reads the leading digits of the inner text. Text without leading digits
                    ' gives 0, which decodes to a null character.
                    ASC = Val(dr)
                    ' Every occurrence of this exact token is replaced at once. For example,
                    ' "a<#39>b<#39>" becomes "a'b'" in one pass, which shortens the loop.
                    T = Replace(T, "<#" & dr & ">", Chr(ASC))
                Else
                    ' A "<#" with no ">" after it would be found again on every pass, so the loop
                    ' stops and leaves the rest of the text as it is.
                    Exit Do
                End If
            End If
        Loop
        RC = T
        Return RC
    End Function

End Class
