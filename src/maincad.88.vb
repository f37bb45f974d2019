Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Reads the stored key into PASSWORD1 and two stamps, one from the application settings under
	''' "Settei" and one from a current-user registry key, builds the display code Time_PASSWORD(1)
	''' from the first stamp, then checks the key with PasswordCHK4.
	''' </summary>
	Private Sub Pswkakunin()
		Dim i As Integer
		Dim DiskReed As String

        ' The section and key names come from RG1REED, RG2REED and RG3REED, so WorAqp or VsmTkb
        ' must have set them beforehand; a missing value gives "".
        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
        Time_PASSWORD(0) = ""
        ' Each part Ktsc01 to Ktsc04 adds its middle two characters only when it is exactly four
        ' long, e.g. "a12b" then "c34d" give "1234"; a missing or wrong-length part is skipped, so
        ' the stamp can be shorter than eight characters.
        If Len(GetSetting(RG1REED, "Settei", "Ktsc01", "")) = 4 Then Time_PASSWORD(0) = Mid$(GetSetting(RG1REED, "Settei", "Ktsc01", ""), 2, 2)
        If Len(GetSetting(RG1REED, "Settei", "Ktsc02", "")) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(GetSetting(RG1REED, "Settei", "Ktsc02", ""), 2, 2)
        If Len(GetSetting(RG1REED, "Settei", "Ktsc03", "")) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(GetSetting(RG1REED, "Settei", "Ktsc03", ""), 2, 2)
        If Len(GetSetting(RG1REED, "Settei", "Ktsc04", "")) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(GetSetting(RG1REED, "Settei", "Ktsc04", ""), 2, 2)

        Time_PASSWORD(3) = ""
        Dim keys As Microsoft.Win32.RegistryKey
        keys = Microsoft.Win32.Registry.CurrentUser
        ' OpenSubKey returns Nothing when the key is absent, which leaves Time_PASSWORD(3) empty.
        keys = keys.OpenSubKey(abeTvPw)
        If keys Is Nothing Then
        Else
            ' The same middle-two-characters rule as the settings stamp applies to ProNo01 to
            ' ProNo04; a missing value has length 0 and adds nothing.
            DiskReed = keys.GetValue("ProNo01")
            If Len(DiskReed) = 4 Then Time_PASSWORD(3) = Mid$(DiskReed, 2, 2)
            DiskReed = keys.GetValue("ProNo02")
            If Len(DiskReed) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(DiskReed, 2, 2)
            DiskReed = keys.GetValue("ProNo03")
            If Len(DiskReed) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(DiskReed, 2, 2)
            DiskReed = keys.GetValue("ProNo04")
            If Len(DiskReed) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(DiskReed, 2, 2)
        End If

        ' PasswordSakusei1 runs only when no settings part had length four.
        If Time_PASSWORD(0) = "" Then Call PasswordSakusei1()


        Time_PASSWORD(1) = ""
        ' Each character becomes its decimal code point, with a dash after the 2nd, 4th and 6th;
        ' e.g. "1234" gives "4950-5152-", wrapped below as "T5CV-4950-5152--P", while eight
        ' characters give "T5CV-4950-5152-5354-5556-P".
        For i = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(1) = Time_PASSWORD(1) + Trim(Str(AscW(Mid$(Time_PASSWORD(0), i, 1))))
            If i = 2 Or i = 4 Or i = 6 Then Time_PASSWORD(1) = Time_PASSWORD(1) + "-"
        Next i
        Time_PASSWORD(1) = "T5CV" & "-" & Time_PASSWORD(1) & "-P"


		' PTypeChk starts at 1 and stays 1 when no key is stored.
		PTypeChk = 1
		If PASSWORD1 <> "" Then Call PasswordCHK4()

	End Sub


    ''' <summary>
    ''' Same reading and code-building steps as Pswkakunin, but the key is checked with
    ''' PasswordCHK10; changes to how the stamps are read must be made in both.
    ''' </summary>
    Private Sub Pswkakunin1()
		Dim i As Integer
		Dim DiskReed As String

        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
        Time_PASSWORD(0) = ""
        If Len(GetSetting(RG1REED, "Settei", "Ktsc01", "")) = 4 Then Time_PASSWORD(0) = Mid$(GetSetting(RG1REED, "Settei", "Ktsc01", ""), 2, 2)
        If Len(GetSetting(RG1REED, "Settei", "Ktsc02", "")) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(GetSetting(RG1REED, "Settei", "Ktsc02", ""), 2, 2)
        If Len(GetSetting(RG1REED, "Settei", "Ktsc03", "")) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(GetSetting(RG1REED, "Settei", "Ktsc03", ""), 2, 2)
        If Len(GetSetting(RG1REED, "Settei", "Ktsc04", "")) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(GetSetting(RG1REED, "Settei", "Ktsc04", ""), 2, 2)

        Time_PASSWORD(3) = ""
        Dim keys As Microsoft.Win32.RegistryKey
        keys = Microsoft.Win32.Registry.CurrentUser
        keys = keys.OpenSubKey(abeTvPw)
        If keys Is Nothing Then
        Else
            DiskReed = keys.GetValue("ProNo01")
            If Len(DiskReed) = 4 Then Time_PASSWORD(3) = Mid$(DiskReed, 2, 2)
            DiskReed = keys.GetValue("ProNo02")
            If Len(DiskReed) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(DiskReed, 2, 2)
            DiskReed = keys.GetValue("ProNo03")
            If Len(DiskReed) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(DiskReed, 2, 2)
            DiskReed = keys.GetValue("ProNo04")
            If Len(DiskReed) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(DiskReed, 2, 2)
        End If

        If Time_PASSWORD(0) = "" Then Call PasswordSakusei1()


        Time_PASSWORD(1) = ""
        For i = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(1) = Time_PASSWORD(1) + Trim(Str(AscW(Mid$(Time_PASSWORD(0), i, 1))))
            If i = 2 Or i = 4 Or i = 6 Then Time_PASSWORD(1) = Time_PASSWORD(1) + "-"
        Next i
        Time_PASSWORD(1) = "T5CV" & "-" & Time_PASSWORD(1) & "-P"


		PTypeChk = 1
		If PASSWORD1 <> "" Then Call PasswordCHK10()

	End Sub

	''' <summary>
	''' Decodes PASSWORD1 and sets PTypeChk to 10 only when the decoded eight digits equal both
	''' stamps; any mismatch sets 1, while a wrong prefix or suffix exits and leaves PTypeChk as it
	''' was.
	''' </summary>
	Private Sub PasswordCHK10()
		Dim i As Integer, f As String, c1 As Object, c2 As Object, c3 As Object
		
		c1 = ""
		c2 = ""
		c3 = ""
		
		' The key must begin with the five characters in abcTvPw and end with the three in
		' abdTvPw.
		If VB.Left(PASSWORD1, 5) <> abcTvPw Then Exit Sub
		If VB.Right(PASSWORD1, 3) <> abdTvPw Then Exit Sub
		' The body after the prefix is cut before the first occurrence of the suffix; the suffix
		' test was already passed above, so both nested conditions hold.
		c2 = Mid$(PASSWORD1, 6)
		If VB.Right(c2, 3) = abdTvPw Then
			If VB.Right(c2, 3) = abdTvPw Then
				c1 = VB.Left(c2, InStr(c2, abdTvPw) - 1)
				c2 = c1
				c1 = ""
			End If
		End If
		
		' Dropping the dashes leaves a run of two-digit character codes.
		For i = 1 To Len(c2)
			f = Mid(c2, i, 1)
			If f <> "-" Then c1 = c1 + f
		Next i
		
		c2 = ""
		' Each pair is turned back into a character, undoing the encoding used for
		' Time_PASSWORD(1); e.g. "4950" gives "12".
		For i = 1 To Len(c1) Step 2
			c2 = c2 + ChrW(Mid(c1, i, 2))
		Next i
		' The decoded characters are read as a number and halved, e.g. "24681234" gives
		' "12340617".
		c2 = Trim(Str(Val(c2) / 2))
		
		' The four two-digit groups are reordered as 1, 3, 4, 2: "12340617" becomes "12061734".
		c3 = c3 + Mid(c2, 1, 2)
		c3 = c3 + Mid(c2, 5, 2)
		c3 = c3 + Mid(c2, 7, 2)
		c3 = c3 + Mid(c2, 3, 2)
		
        ' The suffix was checked on entry, so this always runs: TagWbb is subtracted and the
        ' result left-padded with zeros to eight digits.
        If VB.Right(PASSWORD1, 3) = abdTvPw Then c1 = Trim(Str(Val(c3) - TagWbb))
		If Len(c1) < 8 Then
			For i = 1 To 8 - Len(c1)
				c1 = "0" & c1
			Next i
		End If
		
		' A second reorder takes groups 1, 4, 3, 2, then triples and pads; e.g. "00123456" gives
		' "00563412", times 3 is 1690236, padded to "01690236".
		c2 = ""
		c2 = c2 + Mid(c1, 1, 2)
		c2 = c2 + Mid(c1, 7, 2)
		c2 = c2 + Mid(c1, 5, 2)
		c2 = c2 + Mid(c1, 3, 2)
		c2 = Trim(Str(Val(c2) * 3))
		If Len(c2) < 8 Then
			For i = 1 To 8 - Len(c2)
				c2 = "0" & c2
			Next i
		End If
		
		' The decoded value has to equal both the settings stamp and the registry stamp.
		If Str(c2) = Str(Time_PASSWORD(0)) And Str(c2) = Str(Time_PASSWORD(3)) Then
			If VB.Right(PASSWORD1, 3) = abdTvPw Then PTypeChk = 10
		Else 
			PTypeChk = 1
		End If
	End Sub

    ''' <summary>
    ''' Sets the three names used to locate PASSWORD1 by decoding Base64 text as UTF-8.
    ''' </summary>
    Private Sub WorAqp()
        '変換
        RG1REED = "VENWNW5ldA==" '文字列→base64 
        RG2REED = "VXNlcg==" '文字列→base64 
        RG3REED = "UGFzc3dvcmQx" '文字列→base64 

        '変換
        Dim b As Byte() = System.Convert.FromBase64String(RG1REED)
        RG1REED = System.Text.Encoding.UTF8.GetString(b)

        b = System.Convert.FromBase64String(RG2REED)
        RG2REED = System.Text.Encoding.UTF8.GetString(b)

        b = System.Convert.FromBase64String(RG3REED)
        RG3REED = System.Text.Encoding.UTF8.GetString(b)

    End Sub

    ''' <summary>
    ''' Overwrites the same three fields with another set of names, so whichever of the two routines
    ''' ran last decides where PASSWORD1 is read from.
    ''' </summary>
    Private Sub VsmTkb()
        '変換
        RG1REED = "VGFpQ2hrNQ==" '
        RG2REED = "UHNXb3Jk" '文字列→base64 
        RG3REED = "TW9qaXJldHU=" '

        '変換
        Dim b As Byte() = System.Convert.FromBase64String(RG1REED)
        RG1REED = System.Text.Encoding.UTF8.GetString(b)

        b = System.Convert.FromBase64String(RG2REED)
        RG2REED = System.Text.Encoding.UTF8.GetString(b)

        b = System.Convert.FromBase64String(RG3REED)
        RG3REED = System.Text.Encoding.UTF8.GetString(b)

    End Sub

	''' <summary>
	''' Deletes the undo file TcCadDataUndoN.DAT in TempPath, where N is KidoPCdaiTotalNo from 1 to
	''' 10; any other value deletes nothing, and FozonHenkoChk2 chooses File.Delete over Kill.
	''' </summary>
	Private Sub TempCad削除()
		If KidoPCdaiTotalNo = 1 Then
			' Dir returns "" when no file matches, so deletion is tried only for a file that
			' exists.
			If Dir(TempPath & "TcCadDataUndo1.DAT", FileAttribute.Normal) <> "" Then
				If FozonHenkoChk2 Then
					System.IO.File.Delete(TempPath & "TcCadDataUndo1.DAT")
				Else 
					Kill(TempPath & "TcCadDataUndo1.DAT")
				End If
			End If
		ElseIf KidoPCdaiTotalNo = 2 Then 
			If Dir(TempPath & "TcCadDataUndo2.DAT", FileAttribute.Normal) <> "" Then
				If FozonHenkoChk2 Then
					System.IO.File.Delete(TempPath & "TcCadDataUndo2.DAT")
				Else 
					Kill(TempPath & "TcCadDataUndo2.DAT")
				End If
			End If
		ElseIf KidoPCdaiTotalNo = 3 Then 
			If Dir(TempPath & "TcCadDataUndo3.DAT", FileAttribute.Normal) <> "" Then
				If FozonHenkoChk2 Then
					System.IO.File.Delete(TempPath & "TcCadDataUndo3.DAT")
				Else 
					Kill(TempPath & "TcCadDataUndo3.DAT")
				End If
			End If
		ElseIf KidoPCdaiTotalNo = 4 Then 
			If Dir(TempPath & "TcCadDataUndo4.DAT", FileAttribute.Normal) <> "" Then
				If FozonHenkoChk2 Then
					System.IO.File.Delete(TempPath & "TcCadDataUndo4.DAT")
				Else 
					Kill(TempPath & "TcCadDataUndo4.DAT")
				End If
			End If
		ElseIf KidoPCdaiTotalNo = 5 Then 
			If Dir(TempPath & "TcCadDataUndo5.DAT", FileAttribute.Normal) <> "" Then
				If FozonHenkoChk2 Then
					System.IO.File.Delete(TempPath & "TcCadDataUndo5.DAT")
				Else 
					Kill(TempPath & "TcCadDataUndo5.DAT")
				End If
			End If
		ElseIf KidoPCdaiTotalNo = 6 Then 
			If Dir(TempPath & "TcCadDataUndo6.DAT", FileAttribute.Normal) <> "" Then
				If FozonHenkoChk2 Then
					System.IO.File.Delete(TempPath & "TcCadDataUndo6.DAT")
				Else 
					Kill(TempPath & "TcCadDataUndo6.DAT")
				End If
			End If
		ElseIf KidoPCdaiTotalNo = 7 Then 
			If Dir(TempPath & "TcCadDataUndo7.DAT", FileAttribute.Normal) <> "" Then
				If FozonHenkoChk2 Then
					System.IO.File.Delete(TempPath & "TcCadDataUndo7.DAT")
				Else 
					Kill(TempPath & "TcCadDataUndo7.DAT")
				End If
			End If
		ElseIf KidoPCdaiTotalNo = 8 Then 
			If Dir(TempPath & "TcCadDataUndo8.DAT", FileAttribute.Normal) <> "" Then
				If FozonHenkoChk2 Then
					System.IO.File.Delete(TempPath & "TcCadDataUndo8.DAT")
				Else 
					Kill(TempPath & "TcCadDataUndo8.DAT")
				End If
			End If
		ElseIf KidoPCdaiTotalNo = 9 Then 
			If Dir(TempPath & "TcCadDataUndo9.DAT", FileAttribute.Normal) <> "" Then
				If FozonHenkoChk2 Then
					System.IO.File.Delete(TempPath & "TcCadDataUndo9.DAT")
				Else 
					Kill(TempPath & "TcCadDataUndo9.DAT")
				End If
			End If
		ElseIf KidoPCdaiTotalNo = 10 Then 
			' The tenth slot needs its own branch because its name has two digits; the pattern is
			' otherwise the same as in the branches above.
			If Dir(TempPath & "TcCadDataUndo10.DAT", FileAttribute.Normal) <> "" Then
				If FozonHenkoChk2 Then
					System.IO.File.Delete(TempPath & "TcCadDataUndo10.DAT")
				Else 
					Kill(TempPath & "TcCadDataUndo10.DAT")
				End If
			End If
		End If
	End Sub
End Class
