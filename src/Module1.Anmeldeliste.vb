' Keeps a shared sign-in list in step with a remote file, held in the parallel arrays benutzername
' and benutzerzeit (slots 1 to 1000). Each public routine downloads the current list and then adds
' the local user or removes one entry. It then rewrites the local web file as a header line, an
' encoded timestamp, and an encoded name line and time line per user. The file is uploaded when
' CheckBox1 is ticked, and the local copy is deleted.
Partial Module Module1

	Public Sub BenutzerAnmelden()
		Dim i
		Dim j
		Dim k As String
		Dim tmp2 As String
		Dim lnummer
		' Blanking every slot first makes leftovers from an earlier list read as empty, which the
		' duplicate shifts and the empty-slot counts below rely on.
		For i = 1 To 1000
			benutzername(i) = ""
		Next i
		BenutzerListeDownloaden()
		lnummer = anzahlangemeldeterbenutzer + 1
		' The local user's key is login name plus IP in parentheses, appended after the downloaded
		' entries; the removal routine matches on this same form, ignoring case.
		benutzername(lnummer) = Environment.UserName & " (" & benutzeripadresse & ")"
		benutzerzeit(lnummer) = System.DateTime.Now
		' Exchange sort by name, ignoring case; the timestamp in benutzerzeit is swapped along so each name
		' keeps its own time.
		For i = 1 To lnummer - 1
			For j = i To lnummer
				If UCase(benutzername(i)) > UCase(benutzername(j)) Then
					k = benutzername(i)
					tmp2 = benutzerzeit(i)
					benutzername(i) = benutzername(j)
					benutzerzeit(i) = benutzerzeit(j)
					benutzername(j) = k
					benutzerzeit(j) = tmp2
				End If
			Next j
		Next i

		' After sorting, equal names sit side by side; a match shifts the rest left, pulling in
		' the blank slot past the end. Index i is not compared again, so with three entries A,A,A
		' the first pass gives A,A,"" and the second gives A,"","".
		For i = 1 To lnummer
			If UCase(benutzername(i)) = UCase(benutzername(i + 1)) Then
				For j = i To lnummer
					benutzername(j) = benutzername(j + 1)
					benutzerzeit(j) = benutzerzeit(j + 1)
				Next j
			End If
		Next i
		For i = 1 To lnummer
			If UCase(benutzername(i)) = UCase(benutzername(i + 1)) Then
				For j = i To lnummer
					benutzername(j) = benutzername(j + 1)
					benutzerzeit(j) = benutzerzeit(j + 1)
				Next j
			End If
		Next i
		' Counts non-empty slots in 1 to lnummer, giving the new total once duplicates are
		' squeezed out.
		j = lnummer
		For i = lnummer To 1 Step -1
			If benutzername(i) = "" Then
				j = j - 1
			End If
		Next i
		lnummer = j
		anzahlangemeldeterbenutzer = lnummer

		' Any error while writing closes the file and jumps to Weiter, so upload and local delete
		' still run.
		On Error GoTo Fehler
		forumnummer = -2
		VersionBestimmen()
		FileOpen(1, heimpfad & "\" & webdatei, OpenMode.Output, True)
		Print(1, "CALDALIX-WebFile")
		Print(1, vbCrLf)
		' Encoding goes through shared globals: set aunkodiert, call MailFelderKodieren, then
		' print akodiert, so each print must follow its own encode call.
		aunkodiert = System.DateTime.Now
		MailFelderKodieren()
		Print(1, akodiert)
		Print(1, vbCrLf)
		For i = 1 To lnummer
			aunkodiert = benutzername(i)
			MailFelderKodieren()
			Print(1, akodiert)
			Print(1, vbCrLf)
			aunkodiert = benutzerzeit(i)
			MailFelderKodieren()
			Print(1, akodiert)
			Print(1, vbCrLf)
		Next i
		FileClose()

Weiter:
		' An error from here on is not sent back to Weiter, which would repeat it endlessly.
		On Error Resume Next
		If (Form1.CheckBox1.Checked = True) Then
			Form1.Cursor = Cursors.WaitCursor
			' A transfer type other than exactly "SFTP" or "FTP" uploads nothing.
			If transfertyp = "SFTP" Then
				DateiHochladenSFTP()
			End If
			If transfertyp = "FTP" Then
				DateiHochladenFTP()
			End If

			Form1.Cursor = Cursors.Default
		End If
		DateiSofortLöschen()
		Exit Sub

Fehler:
		FileClose()
		Resume Weiter
	End Sub

	Public Sub BenutzerAbmelden()
		Dim i
		Dim j
		Dim anzahl
		Dim aname As String
		Dim lnummer

		For i = 1 To 1000
			benutzername(i) = ""
		Next i
		BenutzerListeDownloaden()
		aname = Environment.UserName & " (" & benutzeripadresse & ")"

		anzahl = anzahlangemeldeterbenutzer
		' A count that compares equal to Nothing is treated as zero, so the loops below do no
		' work.
		If anzahl = Nothing Then
			anzahl = 0
		End If
		For i = 1 To anzahl
			' A match shifts later entries down one slot; when the inner loop ends j equals
			' anzahl, so the now repeated last name is blanked and dropped by the count below.
			If UCase(aname) = UCase(benutzername(i)) Then
				For j = i To anzahl - 1
					benutzername(j) = benutzername(j + 1)
					benutzerzeit(j) = benutzerzeit(j + 1)
				Next j
				benutzername(j) = ""
			End If

		Next i

		lnummer = anzahl
		For i = anzahl To 1 Step -1
			If benutzername(i) = "" Then
				lnummer = lnummer - 1
			End If
		Next i
		anzahl = lnummer
		anzahlangemeldeterbenutzer = anzahl

		On Error GoTo Fehler
		forumnummer = -2
		VersionBestimmen()
		FileOpen(1, heimpfad & "\" & webdatei, OpenMode.Output, True)
		Print(1, "CALDALIX-WebFile")
		Print(1, vbCrLf)
		aunkodiert = System.DateTime.Now
		MailFelderKodieren()
		Print(1, akodiert)
		Print(1, vbCrLf)
		For i = 1 To anzahl
			aunkodiert = benutzername(i)
			MailFelderKodieren()
			Print(1, akodiert)
			Print(1, vbCrLf)
			aunkodiert = benutzerzeit(i)
			MailFelderKodieren()
			Print(1, akodiert)
			Print(1, vbCrLf)
		Next i
		FileClose()

Weiter:
		' An error from here on is not sent back to Weiter, which would repeat it endlessly.
		On Error Resume Next
		If (Form1.CheckBox1.Checked = True) Then
			Form1.Cursor = Cursors.WaitCursor
			If transfertyp = "SFTP" Then
				DateiHochladenSFTP()
			End If
			If transfertyp = "FTP" Then
				DateiHochladenFTP()
			End If

			Form1.Cursor = Cursors.Default
		End If
		DateiSofortLöschen()
		Exit Sub

Fehler:
		FileClose()
		Resume Weiter
	End Sub
	Public Sub LöscheBenutzerAusAnmeldeliste()
		Dim i
		Dim j
		Dim anzahl
		Dim aname As String
		Dim lnummer

		For i = 1 To 1000
			benutzername(i) = ""
		Next i
		BenutzerListeDownloaden()
		' LöschBenutzer must equal a whole stored entry, ignoring case, for it to be removed.
		aname = LöschBenutzer

		anzahl = anzahlangemeldeterbenutzer
		If anzahl = Nothing Then
			anzahl = 0
		End If
		For i = 1 To anzahl
			If UCase(aname) = UCase(benutzername(i)) Then
				For j = i To anzahl - 1
					benutzername(j) = benutzername(j + 1)
					benutzerzeit(j) = benutzerzeit(j + 1)
				Next j
				benutzername(j) = ""
			End If

		Next i

		lnummer = anzahl
		For i = anzahl To 1 Step -1
			If benutzername(i) = "" Then
				lnummer = lnummer - 1
			End If
		Next i
		anzahl = lnummer
		anzahlangemeldeterbenutzer = anzahl

		On Error GoTo Fehler
		forumnummer = -2
		VersionBestimmen()
		FileOpen(1, heimpfad & "\" & webdatei, OpenMode.Output, True)
		Print(1, "CALDALIX-WebFile")
		Print(1, vbCrLf)
		aunkodiert = System.DateTime.Now
		MailFelderKodieren()
		Print(1, akodiert)
		Print(1, vbCrLf)
		For i = 1 To anzahl
			aunkodiert = benutzername(i)
			MailFelderKodieren()
			Print(1, akodiert)
			Print(1, vbCrLf)
			aunkodiert = benutzerzeit(i)
			MailFelderKodieren()
			Print(1, akodiert)
			Print(1, vbCrLf)
		Next i
		FileClose()

Weiter:
		' An error from here on is not sent back to Weiter, which would repeat it endlessly.
		On Error Resume Next
		If (Form1.CheckBox1.Checked = True) Then
			Form1.Cursor = Cursors.WaitCursor
			If transfertyp = "SFTP" Then
				DateiHochladenSFTP()
			End If
			If transfertyp = "FTP" Then
				DateiHochladenFTP()
			End If

			Form1.Cursor = Cursors.Default
		End If
		DateiSofortLöschen()

		' The list is read back after the upload and shown again in Form22.
		BenutzerListeDownloaden()

		BenutzerAnUndAbmeldungenZeigen()
		Form22.DataGridView1.Refresh()
		Exit Sub

Fehler:
		FileClose()
		Resume Weiter
	End Sub

End Module
