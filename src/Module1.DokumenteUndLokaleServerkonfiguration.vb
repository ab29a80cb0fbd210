' Downloads the documents listed in Form24's grid from the server's web folder into the local
' heimpfad folder, deletes single or all server files over FTP or SFTP (the SFTP route uses
' WinSCP), fills and sorts the grid listing, and saves, loads and parses the local server
' configuration. LokaleServerKonfigurationLaden reads the encoded fields into module-level
' variables, and LokaleServerKonfigurationInterpretieren splits domainadresse into the web path,
' root address and FTPAdresse from which the transfer and delete routines build their URLs. The
' routines share state through module fields such as netzpfad, dokumentname, transfertyp and
' webdatei, and the grid's current row selects the document. Local target paths are checked with
' LiegtImOrdner, and names that resolve outside the target folder are skipped.
Partial Module Module1



    ''' <summary>
    ''' Lists the FTP folder given by folder using userName and password, but builds each download
    ''' URL from FTPdomainadresseroot and FTPwebpfad with the directory credentials, so both must
    ''' name the same server folder for the listed names to exist at the download URL.
    ''' </summary>
    Public Function FTPBackup(folder As String, userName As String, password As String) As String()
        Dim request As FtpWebRequest
        Dim response2 As FtpWebResponse
        Dim ftpStream As Stream
        Dim reader As StreamReader
        Dim file As String
        Dim ftpfiles As List(Of String)

        request = WebRequest.Create(folder)

        ' ListDirectory returns bare names, one per line, so each ReadLine below is a single file
        ' name with no size or date columns.
        request.Method = WebRequestMethods.Ftp.ListDirectory
        request.Credentials = New NetworkCredential(userName, password)

        response2 = request.GetResponse()

        ftpStream = response2.GetResponseStream()

        reader = New StreamReader(ftpStream)
        file = reader.ReadLine

        ftpfiles = New List(Of String)

        While file IsNot Nothing
            ' The dot entries and .htaccess are never copied, and a listed name such as ..\x that
            ' resolves outside heimpfad\backup is skipped. DownloadFile without an overwrite
            ' argument raises when the local file already exists, and the exception is not caught
            ' here, so it ends the loop and reaches the caller.
            If file <> "." And file <> ".." And file <> ".htaccess" AndAlso LiegtImOrdner(heimpfad & "\backup", heimpfad & "\backup\" & file) Then My.Computer.Network.DownloadFile(FTPdomainadresseroot & "/" & FTPwebpfad & "/" & file, heimpfad & "\backup\" & file, FTPverzeichnisbenutzer, FTPverzeichnispasswort)
            file = reader.ReadLine
        End While
        response2.Close()

        Return ftpfiles.ToArray()
    End Function

    ''' <summary>
    ''' Resolves both paths with GetFullPath, which collapses .. segments, and gives the base
    ''' exactly one trailing separator so a sibling folder with the same prefix does not match.
    ''' Example: base C:\h\backup becomes C:\h\backup\, and C:\h\backup\..\x.txt resolves to
    ''' C:\h\x.txt, which lacks that prefix, so the result is False. The comparison ignores case,
    ''' and any exception from a malformed path returns False.
    ''' </summary>
    Private Function LiegtImOrdner(basisordner As String, dateipfad As String) As Boolean
        Try
            Dim basis As String = Path.GetFullPath(basisordner).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
            Dim ziel As String = Path.GetFullPath(dateipfad)
            Return ziel.StartsWith(basis, StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try
    End Function

    Public Sub DokumentDownloaden()

        ' An empty grid has no current row, so the routine returns before CurrentRow is read.
        If Form24.DataGridView1.Rows.Count = 0 Then Exit Sub

        Dim webdateizwischenspeicher As String

        ' webdatei is put back from this copy on both the success path and the error path.
        webdateizwischenspeicher = webdatei

        netzpfad = Microsoft.VisualBasic.Left(downloadAdresse, Len(downloadAdresse) - Len(webdatei))
        dokumentname = Form24.DataGridView1.Item(0, Form24.DataGridView1.CurrentRow.Index).Value

        ' A grid entry whose name resolves outside heimpfad ends the routine without any message.
        If Not LiegtImOrdner(heimpfad, heimpfad & "\" & dokumentname) Then Exit Sub

        If My.Computer.FileSystem.FileExists(heimpfad & "\" & dokumentname) = True Then
            If optionenglisch = 0 Then
                Response = MsgBox("Eine Datei mit diesem Namen existiert bereits im lokalen Verzeichnis." & vbNewLine & "Soll die alte Datei im lokalen Verzeichnis überschrieben werden?", vbQuestion + vbYesNo, "Download")
            Else
                Response = MsgBox("A file with this name already exists in the local directory." & vbNewLine & "Do you want to overwrite this file in the local directory?", vbQuestion + vbYesNo, "Download")
            End If
            If Response = vbNo Then Exit Sub
            ' If Kill fails, for example on a locked file, the error is ignored; the later
            ' DownloadFile then finds the file still present and raises, which the error label
            ' reports.
            On Error Resume Next
            Kill(heimpfad & "\" & dokumentname)
        End If

        ' From here every error jumps to the label, which restores webdatei and shows
        ' ErrorToString in German or English depending on optionenglisch.
        On Error GoTo fehlerDokumentDownloaden

        ' Both branches fetch the same netzpfad URL; transfertyp only selects which credential
        ' pair is sent.
        If transfertyp = "SFTP" Then
            My.Computer.Network.DownloadFile(netzpfad & "/" & dokumentname, heimpfad & "\" & dokumentname, SFTPverzeichnisbenutzer, SFTPverzeichnispasswort)
        Else
            My.Computer.Network.DownloadFile(netzpfad & "/" & dokumentname, heimpfad & "\" & dokumentname, FTPverzeichnisbenutzer, FTPverzeichnispasswort)
        End If

        webdatei = webdateizwischenspeicher
        Exit Sub

fehlerDokumentDownloaden:

        webdatei = webdateizwischenspeicher

        If optionenglisch = 0 Then
            MsgBox(ErrorToString, MsgBoxStyle.Critical, "FehlerDokumentDownloaden")
        Else
            MsgBox(ErrorToString, MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    ''' <summary>
    ''' Works like DokumentDownloaden but deletes any existing local copy without asking first.
    ''' </summary>
    Public Sub DokumentDownloadenOhneÜberschreibenRückfrage()

        If Form24.DataGridView1.Rows.Count = 0 Then Exit Sub

        Dim webdateizwischenspeicher As String

        webdateizwischenspeicher = webdatei

        netzpfad = Microsoft.VisualBasic.Left(downloadAdresse, Len(downloadAdresse) - Len(webdatei))
        dokumentname = Form24.DataGridView1.Item(0, Form24.DataGridView1.CurrentRow.Index).Value

        If Not LiegtImOrdner(heimpfad, heimpfad & "\" & dokumentname) Then Exit Sub

        ' Kill errors, including file not found on a first download, are ignored so that the
        ' download still runs.
        On Error Resume Next
        Kill(heimpfad & "\" & dokumentname)

        On Error GoTo fehlerDokumentDownloadenUW

        If transfertyp = "SFTP" Then
            My.Computer.Network.DownloadFile(netzpfad & "/" & dokumentname, heimpfad & "\" & dokumentname, SFTPverzeichnisbenutzer, SFTPverzeichnispasswort)
        Else
            My.Computer.Network.DownloadFile(netzpfad & "/" & dokumentname, heimpfad & "\" & dokumentname, FTPverzeichnisbenutzer, FTPverzeichnispasswort)
        End If

        webdatei = webdateizwischenspeicher
        Exit Sub

fehlerDokumentDownloadenUW:

        webdatei = webdateizwischenspeicher

        If optionenglisch = 0 Then
            MsgBox(ErrorToString, MsgBoxStyle.Critical, "FehlerDokumentDownloaden")
        Else
            MsgBox(ErrorToString, MsgBoxStyle.Critical, "Error")
        End If

    End Sub

    Public Sub ServerDateiLöschenFTP()

        Dim richtungrequest As FtpWebRequest
        Dim richtungresponse As FtpWebResponse

        On Error GoTo Fehler

        dokumentname = Form24.DataGridView1.Item(0, Form24.DataGridView1.CurrentRow.Index).Value
        If Microsoft.VisualBasic.Right(netzpfad, 1) <> "/" Then netzpfad = netzpfad & "/"
        richtungrequest = WebRequest.Create(FTPAdresse & "/" & FTPwebpfad & "/" & dokumentname)
        richtungrequest.Method = WebRequestMethods.Ftp.DeleteFile
        richtungrequest.Credentials = New NetworkCredential(FTPUserName, FTPPassword)
        ' GetResponse sends the delete command; an FTP error reply raises a WebException, which
        ' jumps to Fehler.
        richtungresponse = richtungrequest.GetResponse()
        richtungresponse.Close()
        Exit Sub
Fehler:
        If optionenglisch = 0 Then
            MsgBox(ErrorToString, MsgBoxStyle.Critical, "ServerDateiLöschenFTP")
        Else
            MsgBox(ErrorToString, MsgBoxStyle.Critical, "Error")
        End If

    End Sub

    ''' <summary>
    ''' Deletes one named file with all errors suppressed, including the Close on a response that
    ''' was never assigned, so a failing name does not stop AlleServerDateienLöschenFTP from moving
    ''' on to the next name.
    ''' </summary>
    Public Sub ServerDateiLöschenRoutineFTP(ByVal dokumentname As String)

        Dim richtungrequest As FtpWebRequest
        Dim richtungresponse As FtpWebResponse

        On Error Resume Next

        If Microsoft.VisualBasic.Right(netzpfad, 1) <> "/" Then netzpfad = netzpfad & "/"
        richtungrequest = WebRequest.Create(FTPAdresse & "/" & FTPwebpfad & "/" & dokumentname)
        richtungrequest.Method = WebRequestMethods.Ftp.DeleteFile
        richtungrequest.Credentials = New NetworkCredential(FTPUserName, FTPPassword)
        richtungresponse = richtungrequest.GetResponse()
        richtungresponse.Close()

    End Sub

    ''' <summary>
    ''' Reads the listing line by line and issues a separate delete request for each name while the
    ''' listing response stays open until the loop ends. Errors in the listing request itself are
    ''' not handled here and reach the caller.
    ''' </summary>
    Public Sub AlleServerDateienLöschenFTP()

        Dim richtungrequest As FtpWebRequest
        Dim richtungresponse As FtpWebResponse
        Dim ftpStream As Stream
        Dim reader As StreamReader
        Dim dokumentname As String
        Dim ftpfiles As List(Of String)

        richtungrequest = WebRequest.Create(FTPAdresse & "/" & FTPwebpfad)
        richtungrequest.Method = WebRequestMethods.Ftp.ListDirectory
        richtungrequest.Credentials = New NetworkCredential(FTPUserName, FTPPassword)
        richtungresponse = richtungrequest.GetResponse()

        ftpStream = richtungresponse.GetResponseStream()
        reader = New StreamReader(ftpStream)

        dokumentname = reader.ReadLine
        ftpfiles = New List(Of String)

        While dokumentname IsNot Nothing
            ' The dot entries and .htaccess are left on the server.
            If dokumentname <> "." And dokumentname <> ".." And dokumentname <> ".htaccess" Then ServerDateiLöschenRoutineFTP(dokumentname)
            dokumentname = reader.ReadLine
        End While
        richtungresponse.Close()

    End Sub

    Public Sub ServerDateiLöschenSFTP()

        Try
            ' Setup session options
            Dim sessionOptions As New WinSCP.SessionOptions

            With sessionOptions
                .Protocol = WinSCP.Protocol.Sftp
                .HostName = SFTPHostName
                .UserName = SFTPUserName
                .Password = SFTPPassword
                ' session.Open checks the server's host key against this fingerprint and raises
                ' when they differ, which ends in the Catch block.
                .SshHostKeyFingerprint = SFTPSshHostKeyFingerprint
            End With

            ' Using disposes the session, and with it the connection, on normal exit and when an
            ' exception leaves the block.
            Using session As New WinSCP.Session
                ' Connect 
                session.Open(sessionOptions)

                dokumentname = Form24.DataGridView1.Item(0, Form24.DataGridView1.CurrentRow.Index).Value

                ' WinSCP's RemoveFiles treats the path as a mask, so wildcard characters in a
                ' document name can match more than one file.
                session.RemoveFiles(SFTPwebpfad & "/" & dokumentname)
            End Using

        Catch e As Exception
            If optionenglisch = 0 Then
                MsgBox(ErrorToString, MsgBoxStyle.Critical, "ServerDateiLöschenSFTP")
            Else
                MsgBox(ErrorToString, MsgBoxStyle.Critical, "Error")
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Removes only the one path it is given; each call opens and closes its own SFTP session.
    ''' </summary>
    Public Sub AlleServerDateienLöschenSFTP(dokumentname As String)

        Try
            ' Setup session options
            Dim sessionOptions As New WinSCP.SessionOptions

            With sessionOptions
                .Protocol = WinSCP.Protocol.Sftp
                .HostName = SFTPHostName
                .UserName = SFTPUserName
                .Password = SFTPPassword
                .SshHostKeyFingerprint = SFTPSshHostKeyFingerprint
            End With

            Using session As New WinSCP.Session
                ' Connect 
                session.Open(sessionOptions)

                session.RemoveFiles(SFTPwebpfad & "/" & dokumentname)

            End Using

        Catch e As Exception
            If optionenglisch = 0 Then
                MsgBox(ErrorToString, MsgBoxStyle.Critical, "AlleServerDateienLöschenSFTP")
            Else
                MsgBox(ErrorToString, MsgBoxStyle.Critical, "Error")
            End If

        End Try

    End Sub


    ''' <summary>
    ''' Clears the grid, sets netzpfad for the chosen transfer type, calls GetSFTPFiles or
    ''' GetFTPFiles, and then sorts column 0 of the rows the grid holds, with the wait cursor shown
    ''' throughout.
    ''' </summary>
    Public Sub DokumenteAufServerAnzeigen()

        Form24.Cursor = Cursors.WaitCursor

        Dim a As String
        Dim b As String
        Dim c As String
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        Dim a1 As String
        Dim b1 As String
        Dim c1 As String
        Dim i1 As Integer
        Dim j1 As Integer
        Dim k1 As Integer

        Form24.DataGridView1.Rows.Clear()

        If transfertyp = "SFTP" Then
            netzpfad = downloadAdresse

            ' The same trailing-webdatei cut as in DokumentDownloaden; SFTP listings derive
            ' netzpfad from downloadAdresse, while FTP listings use FTPAdresse and FTPwebpfad.
            netzpfad = Microsoft.VisualBasic.Left(netzpfad, Len(netzpfad) - Len(webdatei))

            GetSFTPFiles()
        Else
            netzpfad = FTPAdresse & "/" & FTPwebpfad
            GetFTPFiles(netzpfad, FTPUserName, FTPPassword)
        End If

        ' With the flag at 0 the exchange sort orders the rows descending, otherwise ascending,
        ' comparing upper-cased names. Example with b, A, c descending: j=0 swaps b and c, giving
        ' c, A, b; j=1 swaps A and b, giving c, b, A. Only column 0 values are swapped, so cells
        ' in other columns stay in their rows.
        If cloudaufsteigendsortierenflagge = 0 Then

            i = Form24.DataGridView1.Rows.Count

            ' With zero or one row the outer loop does not run; k starting at j makes the first
            ' comparison a self-comparison that never swaps.
            For j = 0 To i - 2
                For k = j To i - 1
                    b = Form24.DataGridView1.Item(0, j).Value
                    c = Form24.DataGridView1.Item(0, k).Value
                    If UCase(b) < UCase(c) Then
                        a = Form24.DataGridView1.Item(0, j).Value
                        Form24.DataGridView1.Item(0, j).Value = Form24.DataGridView1.Item(0, k).Value
                        Form24.DataGridView1.Item(0, k).Value = a
                    End If
                Next
            Next
        Else
            i1 = Form24.DataGridView1.Rows.Count

            For j1 = 0 To i1 - 2
                For k1 = j1 To i1 - 1
                    b1 = Form24.DataGridView1.Item(0, j1).Value
                    c1 = Form24.DataGridView1.Item(0, k1).Value
                    If UCase(b1) > UCase(c1) Then
                        a1 = Form24.DataGridView1.Item(0, j1).Value
                        Form24.DataGridView1.Item(0, j1).Value = Form24.DataGridView1.Item(0, k1).Value
                        Form24.DataGridView1.Item(0, k1).Value = a1
                    End If
                Next
            Next

        End If

        ' Records the clouddateizeit value at the time of this listing in clouddateizeitalt.
        clouddateizeitalt = clouddateizeit

        Form24.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Each field goes through MailFelderKodieren by setting aunkodiert, calling it and reading
    ''' akodiert, so this set, call, read order must stay together for every field. The file lines
    ''' are written in the order LokaleServerKonfigurationLaden reads them, beginning with the
    ''' encoded serial number that the loader checks first.
    ''' </summary>
    Public Sub LokaleServerKonfigurationSpeichern()

        aunkodiert = seriennummerhexadezimal
        MailFelderKodieren()
        servertext7 = akodiert
        aunkodiert = transfertyp
        MailFelderKodieren()
        servertext1 = akodiert
        aunkodiert = domainadresseteil1
        MailFelderKodieren()
        servertext2 = akodiert
        aunkodiert = domainadresseteil2
        MailFelderKodieren()
        servertext8 = akodiert
        aunkodiert = domainbenutzername
        MailFelderKodieren()
        servertext3 = akodiert
        ' Only the credential pair that matches transfertyp is stored in the shared user and
        ' password lines; on load that one pair fills both the FTP and SFTP variables.
        If transfertyp = "SFTP" Then
            aunkodiert = SFTPverzeichnisbenutzer
            MailFelderKodieren()
            servertext4 = akodiert
            aunkodiert = SFTPverzeichnispasswort
            MailFelderKodieren()
            servertext5 = akodiert
        Else
            aunkodiert = FTPverzeichnisbenutzer
            MailFelderKodieren()
            servertext4 = akodiert
            aunkodiert = FTPverzeichnispasswort
            MailFelderKodieren()
            servertext5 = akodiert
        End If

        ' SFTPHostName is stored whatever transfertyp is.
        aunkodiert = SFTPHostName
        MailFelderKodieren()
        servertext6 = akodiert

        On Error GoTo FehlerLokaleServerKonfigurationSpeichern

        ' OpenMode.Output truncates the existing file; each value is followed by vbNewLine so that
        ' LineInput reads exactly one value per line.
        FileOpen(1, heimpfad & "\CALDALIX-Web.cfg", OpenMode.Output)
        Print(1, servertext7)
        Print(1, vbNewLine)
        Print(1, servertext1)                   'Transfertyp
        Print(1, vbNewLine)
        Print(1, servertext2)                   'Domainadresse Teil 1
        Print(1, vbNewLine)
        Print(1, servertext8)                   'Domainadresse Teil 2
        Print(1, vbNewLine)
        Print(1, servertext3)                   'Domainbenutzername
        Print(1, vbNewLine)
        Print(1, servertext4)                   'Verzeichnisbenutzer
        Print(1, vbNewLine)
        Print(1, servertext5)                   'Verzeichnispasswort
        Print(1, vbNewLine)
        Print(1, servertext6)                   'SFTPHostname
        Print(1, vbNewLine)
        FileClose(1)

        Exit Sub

FehlerLokaleServerKonfigurationSpeichern:

        FileClose(1)

        If optionenglisch = 0 Then
            Response = MsgBox("Die Verzeichnisschutzkonfiguration konnte nicht gespeichert werden.", vbCritical, "FehlerLokaleServerKonfigurationSpeichern")
        Else
            Response = MsgBox("The content protection configuration could not be saved.", vbCritical, "Error")
        End If

    End Sub

    ''' <summary>
    ''' Leaves zeigeauchForm15flagge at 1 only when the file exists and its first line matches the
    ''' serial number; a mismatch or any error resets it to 0.
    ''' </summary>
    Public Sub LokaleServerKonfigurationLaden()

        On Error GoTo FehlerLokaleServerKonfigurationLaden

        zeigeauchForm15flagge = 0

        If My.Computer.FileSystem.FileExists(heimpfad & "\CALDALIX-Web.cfg") Then zeigeauchForm15flagge = 1
        ' A missing file makes FileOpen raise, which sends control to the default-values path.
        FileOpen(1, heimpfad & "\CALDALIX-Web.cfg", OpenMode.Input)
        akodiert = LineInput(1)
        MailFelderDekodieren()
        ' The decoded first line must equal seriennummerhexadezimal; otherwise every field is
        ' cleared and Form27 is shown modally.
        Select Case aunkodiert
            Case seriennummerhexadezimal
                akodiert = LineInput(1)
                MailFelderDekodieren()
                transfertyp = aunkodiert                'Transfertyp
                akodiert = LineInput(1)
                MailFelderDekodieren()
                domainadresseteil1 = aunkodiert                'Domainadresse
                akodiert = LineInput(1)
                MailFelderDekodieren()
                domainadresseteil2 = aunkodiert                'Domainadresse
                ' domainadresse is rejoined from the two stored parts, which the express path
                ' splits at 100 characters.
                domainadresse = domainadresseteil1 & domainadresseteil2
                akodiert = LineInput(1)
                MailFelderDekodieren()
                domainbenutzername = aunkodiert                 'Domainbenutzername
                akodiert = LineInput(1)
                MailFelderDekodieren()
                SFTPverzeichnisbenutzer = aunkodiert
                FTPverzeichnisbenutzer = aunkodiert             'Verzeichnisbenutzer
                akodiert = LineInput(1)
                MailFelderDekodieren()
                SFTPverzeichnispasswort = aunkodiert
                FTPverzeichnispasswort = aunkodiert             'Verzeichnispasswort
                akodiert = LineInput(1)
                MailFelderDekodieren()
                SFTPHostName = aunkodiert

                ' FileClose without arguments closes every file opened with FileOpen.
                FileClose()
                Exit Sub
            Case Else
                FileClose()

                transfertyp = ""
                domainadresse = ""
                SFTPHostName = ""
                domainbenutzername = ""
                FTPverzeichnisbenutzer = ""
                SFTPverzeichnisbenutzer = ""
                FTPverzeichnispasswort = ""
                SFTPverzeichnispasswort = ""
                Form27.ShowDialog()
                zeigeauchForm15flagge = 0
                Exit Sub
        End Select
        Exit Sub

' Any error, including a missing file or LineInput reading past the end of a short file, loads the
' default values.
FehlerLokaleServerKonfigurationLaden:

        FileClose()

        transfertyp = defaulttransfertyp
        domainadresse = defaultdomainadresse
        SFTPHostName = defaultSFTPHostname
        domainbenutzername = defaultdomainbenutzername
        FTPverzeichnisbenutzer = defaultverzeichnisbenutzer
        SFTPverzeichnisbenutzer = defaultverzeichnisbenutzer
        FTPverzeichnispasswort = defaultverzeichnispasswort
        SFTPverzeichnispasswort = defaultverzeichnispasswort

        ' Outside the express configuration, Form27 is shown. Otherwise the default address is
        ' split because the save writes the parts rather than domainadresse: a 130-character
        ' address gives a 100-character teil1 and a 30-character teil2. The save then writes the
        ' file, so the next load reads it.
        If versionexpressconfig <> 1 Then
            Form27.ShowDialog()
        Else
            If Microsoft.VisualBasic.Len(defaultdomainadresse) > 100 Then
                domainadresseteil1 = Microsoft.VisualBasic.Left(defaultdomainadresse, 100)
                domainadresseteil2 = Microsoft.VisualBasic.Right(defaultdomainadresse, Microsoft.VisualBasic.Len(defaultdomainadresse) - 100)
            Else
                domainadresseteil1 = defaultdomainadresse
                domainadresseteil2 = ""
            End If

            LokaleServerKonfigurationSpeichern()
            Form27schongezeigtflagge = 1
        End If
        zeigeauchForm15flagge = 0

    End Sub

    Public Sub LokaleServerKonfigurationInterpretieren()

        Dim servername As String = ""
        Dim domainadressereduziert As String = ""

        Dim position
        Dim domainadresseohneschema As String

        If LCase(Microsoft.VisualBasic.Left(domainadresse, Microsoft.VisualBasic.Len("http://"))) = "http://" Then
            domainadressereduziert = Microsoft.VisualBasic.Right(domainadresse, Microsoft.VisualBasic.Len(domainadresse) - Microsoft.VisualBasic.Len("http://"))
        End If
        If LCase(Microsoft.VisualBasic.Left(domainadresse, Microsoft.VisualBasic.Len("https://"))) = "https://" Then
            domainadressereduziert = Microsoft.VisualBasic.Right(domainadresse, Microsoft.VisualBasic.Len(domainadresse) - Microsoft.VisualBasic.Len("https://"))
        End If
        domainadresseohneschema = domainadressereduziert

        ' When there is no slash after the host, the whole host string stays as the web path.
        position = InStr(domainadressereduziert, "/")
        If position <> 0 Then
            domainadressereduziert = Microsoft.VisualBasic.Right(domainadressereduziert, Microsoft.VisualBasic.Len(domainadressereduziert) - position)
        End If
        SFTPwebpfad = domainadressereduziert
        FTPwebpfad = domainadressereduziert

        SFTPdomainadresseroot = Microsoft.VisualBasic.Left(domainadresse, Microsoft.VisualBasic.Len(domainadresse) - Microsoft.VisualBasic.Len(domainadressereduziert))
        FTPdomainadresseroot = Microsoft.VisualBasic.Left(domainadresse, Microsoft.VisualBasic.Len(domainadresse) - Microsoft.VisualBasic.Len(domainadressereduziert))
        If Microsoft.VisualBasic.Right(SFTPdomainadresseroot, 1) = "/" Then
            SFTPdomainadresseroot = Microsoft.VisualBasic.Left(SFTPdomainadresseroot, Microsoft.VisualBasic.Len(SFTPdomainadresseroot) - 1)
        End If
        If Microsoft.VisualBasic.Right(FTPdomainadresseroot, 1) = "/" Then
            FTPdomainadresseroot = Microsoft.VisualBasic.Left(FTPdomainadresseroot, Microsoft.VisualBasic.Len(FTPdomainadresseroot) - 1)
        End If

        SFTPUserName = domainbenutzername
        FTPUserName = domainbenutzername
        ' servername is the scheme-less address minus the web path, with any trailing slash then
        ' removed.
        servername = Microsoft.VisualBasic.Left(domainadresseohneschema, Microsoft.VisualBasic.Len(domainadresseohneschema) - Microsoft.VisualBasic.Len(FTPwebpfad))
        If Microsoft.VisualBasic.Right(servername, 1) = "/" Then
            servername = Microsoft.VisualBasic.Left(servername, Microsoft.VisualBasic.Len(servername) - 1)
        End If
        FTPAdresse = "ftp://" & servername

    End Sub

End Module
