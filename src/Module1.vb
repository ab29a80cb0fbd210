' Holds the program's shared state as public module fields, and provides routines that save and
' load user options and upload files. OptionenSpeichern writes six values, one per line, to an ini
' file in heimpfad. OptionenLaden reads them back in the same order and falls back to defaults
' when reading fails. Both pass the stamp text through the shared aunkodiert/akodiert pair. The
' upload routines send webdatei or pdfdateiname over SFTP through WinSCP or over FTP through
' My.Computer.Network, and the caller chooses the transport. HeimpfadBestimmen must set heimpfad
' before the ini and webdatei paths are built.
Partial Module Module1


    Public textfeld(14, 32) As String 'Textfeld in der Obersfläche

    ''' <summary>
    ''' The bounds run 0 to 14 and 0 to 32, so textfeld, textfeldkopie and textfeldalt each hold 15
    ''' by 33 cells of the same shape.
    ''' </summary>
    Public textfeldkopie(14, 32) As String

    Public textfeldalt(14, 32) As String
    Public forumnamefeld(21) As String 'für Eintragungen in Forumsnamen-Matrix
    Public forumonlineflaggefeld(21) As String 'für Eintragungen in Forumsonlineflagge-Matrix

    Public passwortspeicher(21, 3) As String

    ''' <summary>
    ''' An upper bound of 1000 gives 1001 slots, so benutzername and benutzerzeit line up index for
    ''' index.
    ''' </summary>
    Public benutzername(1000) As String 'für Eintragungen in Benutzer-Matrix
    Public benutzerzeit(1000) As String 'An- oder Abmeldezeit zu benutzername, in Feld 0 die Anzahl
    Public AppSettings

    Public webdatei As String

    Public heimpfad As String

    Public SFTPHostName As String
    Public SFTPUserName As String
    Public SFTPPassword As String
    Public SFTPSshHostKeyFingerprint As String
    Public SFTPwebpfad As String

    Public FTPAdresse As String
    Public FTPUserName As String
    Public FTPPassword As String

    Public transfertyp As String
    Public downloadAdresse As String
    Public FTPwebpfad As String

    Public webdateizeit As String
    Public altewebdateizeit As String


    Public zeigetext As String    'Definiert festen - d.h. gleichen für alle Benutzer geltende - Darstellungseigenschaften der Cloud
    Public zeigebild As String
    Public zeigebildeintragen As String
    Public zeigebenutzer As String
    Public zeigeeintragzeit As String
    ''' <summary>
    ''' aunkodiert and akodiert are the input and output slots for MailFelderKodieren and
    ''' MailFelderDekodieren. A caller sets one, makes the call, then reads the other right away,
    ''' before anything else reuses the pair.
    ''' </summary>
    Public aunkodiert As String
    Public akodiert As String

    Public forumname As String
    Public forumonlineflagge As String

    Public passwortadmin As String
    Public passwortschreiben As String
    Public passwortlesen As String

    Public kopieforumname As String
    Public kopieforumonlineflagge As String
    Public kopiepasswortadmin As String
    Public kopiepasswortschreiben As String
    Public kopiepasswortlesen As String

    Public benutzertyp As String
    Public endflagge
    Public dummytext As String
    Public zwischenablagebild As String
    Public lizenznehmer As String
    Public versionnummer As String
    Public benutzeripadresse As String
    Public hinweistextzuforum As String
    Public hinweislinkzuforum As String
    Public optionhinweiszuforumobligatzeigen As String

    Public druckformat As String
    Public schriftformat As String
    Public kopieblockformat As String

    Public StartXY
    Public DragXY


    ' Variablen, die für mehrere Module verfügbar sein sollen
    Public wochentag As String
    Public datum As String
    Public datum1 As String
    Public datum2 As String

    Public ersterferientag As String
    Public letzterferientag As String

    Public kalenderbestimmenabbruchflagge

    Public gitterladenerzwingenflagge

    Public servertext As String
    Public servertext1 As String
    Public servertext2 As String
    Public servertext3 As String
    Public servertext4 As String
    Public servertext5 As String
    Public servertext6 As String
    Public servertext7 As String
    Public servertext8 As String
    Public servertextunkodiert1 As String
    Public servertextunkodiert2 As String
    Public servertextunkodiert3 As String
    Public servertextunkodiert4 As String
    Public servertextunkodiert5 As String
    Public servertextunkodiert6 As String
    Public servertextunkodiert7 As String
    Public servertextunkodiert8 As String
    Public cpamasterpasswort As String
    Public foruminitialisierenflagge
    Public latenzintervall As String
    Public endzeile As String
    Public wiederholenzähler
    Public suchtext As String
    Public suchbenutzer As String
    Public optionzellenmehrzeilig As String
    Public stempeltext As String
    Public optionpasswortanzeigen As String
    Public optionzugriffipabhängig As String
    Public IPAdressGesamtliste As String
    Public wochennummer As String

    Public windowssystempfad As String
    Public windowspfad As String


    Public seriennummerhexadezimal As String
    Public seriennummer As String
    Public mindestversionnummer As String
    Public eintragkopiecol
    Public eintragkopierow
    Public eintrageinzelkopie As String
    Public eintrageinzelkopie2 As String
    Public previousinstanceflagge
    Public benutzerlistefreischaltung

    Public netzpfad As String
    Public dokumentname As String
    Public serverzugriffverweigernflagge
    Public SFTPverzeichnisbenutzer As String
    Public SFTPverzeichnispasswort As String
    Public FTPverzeichnisbenutzer As String
    Public FTPverzeichnispasswort As String

    Public domainadresse As String
    Public domainbenutzername As String
    Public defaulttransfertyp As String
    Public defaultdomainadresse As String

    Public defaultSFTPHostname As String
    Public defaultdomainbenutzername As String
    Public defaultverzeichnisbenutzer As String
    Public defaultverzeichnispasswort As String
    Public SFTPdomainadresseroot As String
    Public FTPdomainadresseroot As String

    Public versionexpressconfig
    Public cloudaufsteigendsortierenflagge

    Public ferientagebestimmenabbruchflagge

    Public meinaktuellereintrag As String

    Public dokumentumbenennenabbruchflagge

    Public optionenglischinitial
    Public wochentagenglisch As String

    'Other global variables:

    Public forumdateizeit As String
    Public forumdateizeitalt As String

    Public clouddateizeit As String
    Public clouddateizeitalt As String

    Public loginwebdateizeit As String
    Public logoutwebdateizeit As String

    Public loginwebdateizeitalt As String
    Public logoutwebdateizeitalt As String

    Public domainadresseteil1 As String
    Public domainadresseteil2 As String


    ''' <summary>
    ''' The stamp text is kept as two parts that OptionenSpeichern encodes on separate lines.
    ''' OptionenLaden joins them into stempeltext, so "ab" and "cd" give "abcd".
    ''' </summary>
    Public stempeltextteil1 As String
    Public stempeltextteil2 As String

    Public forumofflinename As String

    Public cloudofflineflagge

    Public fehlanzeigeipadresseflagge

    Public kalenderflaggekopie

    Public LöschBenutzer As String

    Public optionallepasswortespeichern

    Public anmeldepasswort As String

    Public pdfdateiname As String
    Public pdfdateinameohnepfad As String
    ''' <summary>
    ''' Each PDF upload sets this to 0 at the start and to 1 if it fails. The PDF uploads show no
    ''' message, so this flag is the caller's only failure signal.
    ''' </summary>
    Public pdfhochladenfehlerflagge

    Public Sub OptionenSpeichern()
        On Error GoTo Fehlermeldung
        ' File number 1 is fixed, so no other file may be open under that number when this runs.
        ' Output mode starts the file afresh.
        FileOpen(1, heimpfad & "\CALDALIX-Web.ini", OpenMode.Output)

        Print(1, druckformat)
        ' A line break after each value lets OptionenLaden read it back with exactly one
        ' LineInput.
        Print(1, vbCrLf)

        Print(1, schriftformat)
        Print(1, vbCrLf)

        aunkodiert = stempeltextteil1
        ' MailFelderKodieren is fed through aunkodiert and its result is read from akodiert, so
        ' the assignment must come before the call.
        MailFelderKodieren()
        Print(1, akodiert)
        Print(1, vbCrLf)
        aunkodiert = stempeltextteil2
        MailFelderKodieren()
        Print(1, akodiert)
        Print(1, vbCrLf)

        Print(1, cloudaufsteigendsortierenflagge)
        Print(1, vbCrLf)

        Print(1, optionenglisch)
        Print(1, vbCrLf)


        FileClose()
        Exit Sub
' Any error only closes the file and returns, with no message, so the file may hold fewer lines
' than OptionenLaden expects.
Fehlermeldung:
        FileClose()

    End Sub

    Public Sub OptionenLaden()
        On Error GoTo Fehlermeldung
        ' Input mode raises an error if the file does not exist, which sends control to the
        ' defaults below.
        FileOpen(1, heimpfad & "\CALDALIX-Web.ini", OpenMode.Input)

        ' Lines are read in the order OptionenSpeichern writes them. If the file has fewer than
        ' six lines, the missing LineInput raises an error, and the defaults then overwrite
        ' druckformat, schriftformat, stempeltext, the sort flag and optionenglisch, even where
        ' they were already read.
        druckformat = LineInput(1)

        schriftformat = LineInput(1)

        akodiert = LineInput(1)
        MailFelderDekodieren()
        stempeltextteil1 = aunkodiert

        akodiert = LineInput(1)
        MailFelderDekodieren()
        stempeltextteil2 = aunkodiert

        stempeltext = stempeltextteil1 & stempeltextteil2

        cloudaufsteigendsortierenflagge = LineInput(1)

        ' Val turns "1" into 1 and a non-numeric or empty line into 0.
        optionenglisch = Val(LineInput(1))

        FileClose()

        ' Only "landscape" selects PictureBox13's image; any other value, including an empty line,
        ' selects PictureBox14's.
        If druckformat = "landscape" Then
            Form1.Label31.Image = Form1.PictureBox13.Image
        Else
            Form1.Label31.Image = Form1.PictureBox14.Image
        End If

        Exit Sub
Fehlermeldung:
        FileClose()
        ' The defaults are landscape printing, "gross" font, an empty stamp and sort flag 1. The
        ' English flag comes from optionenglischinitial: 0 stays 0, and anything else becomes 1.
        druckformat = "landscape"
        If druckformat = "landscape" Then
            Form1.Label31.Image = Form1.PictureBox13.Image
        Else
            Form1.Label31.Image = Form1.PictureBox14.Image
        End If

        schriftformat = "gross"
        stempeltext = ""
        cloudaufsteigendsortierenflagge = 1
        If optionenglischinitial = 0 Then
            optionenglisch = 0

        Else
            optionenglisch = 1

        End If

    End Sub

    ''' <summary>
    ''' Uploads heimpfad\webdatei to /SFTPwebpfad/webdatei; for example, SFTPwebpfad "web" and
    ''' webdatei "a.htm" give the remote path "/web/a.htm".
    ''' </summary>
    Public Sub DateiHochladenSFTP()

        Try
            ' Set up session options
            Dim sessionOptions As New WinSCP.SessionOptions
            With sessionOptions
                .Protocol = WinSCP.Protocol.Sftp
                .HostName = SFTPHostName
                .UserName = SFTPUserName
                .Password = SFTPPassword
                ' The session only opens when the server's host key matches this fingerprint;
                ' otherwise Open throws and the failed upload is reported below.
                .SshHostKeyFingerprint = SFTPSshHostKeyFingerprint
            End With

            ' Using disposes the session even when Open or Check throws.
            Using session As New WinSCP.Session
                ' Connect
                session.Open(sessionOptions)

                ' Upload files
                Dim transferOptions As New WinSCP.TransferOptions
                transferOptions.TransferMode = WinSCP.TransferMode.Binary

                Dim transferResult As WinSCP.TransferOperationResult

                ' The False argument keeps the local file after the transfer, and binary mode
                ' sends its bytes unchanged.
                transferResult = session.PutFiles(heimpfad & "\" & webdatei, "/" & SFTPwebpfad & "/" & webdatei, False, transferOptions)

                ' Throw on any error
                transferResult.Check()
            End Using

        Catch ex As Exception
            ' The language flag changes only the caption: the routine's name in German mode,
            ' "Error" in English mode.
            If optionenglisch = 0 Then
                MsgBox(ErrorToString, MsgBoxStyle.Critical, "DateiHochladenSFTP")
            Else
                MsgBox(ErrorToString, MsgBoxStyle.Critical, "Error")
            End If
        End Try

        ' Runs after a success and after a reported failure alike, because the Catch block does
        ' not return.
        DateiSofortLöschen()

    End Sub

    ''' <summary>
    ''' Sends the local file pdfdateiname to the pdf folder under SFTPwebpfad, keeping only the bare
    ''' name pdfdateinameohnepfad on the server.
    ''' </summary>
    Public Sub PDFDateiHochladenSFTP()

        ' Reset before each attempt so that an earlier failure does not linger in the flag.
        pdfhochladenfehlerflagge = 0

        Try
            ' Set up session options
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

                ' Upload files
                Dim transferOptions As New WinSCP.TransferOptions
                transferOptions.TransferMode = WinSCP.TransferMode.Binary

                Dim transferResult As WinSCP.TransferOperationResult
                transferResult = session.PutFiles(pdfdateiname, "/" & SFTPwebpfad & "/pdf/" & pdfdateinameohnepfad, False, transferOptions)

                ' Throw on any error
                transferResult.Check()
            End Using
        Catch ex As Exception
            pdfhochladenfehlerflagge = 1
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the SFTP routine, this joins the local path with "/", and it calls DateiSofortLöschen
    ''' on both the success and the error path.
    ''' </summary>
    Public Sub DateiHochladenFTP()
        On Error GoTo Fehlermeldung
        ' FTPAdresse must make the joined string an absolute URI including its scheme, or
        ' UploadFile raises an error and the failed upload is reported below.
        My.Computer.Network.UploadFile(heimpfad & "/" & webdatei, FTPAdresse & "/" & FTPwebpfad & "/" _
                                       & webdatei, FTPUserName, FTPPassword)

        DateiSofortLöschen()

        Exit Sub
Fehlermeldung:
        If optionenglisch = 0 Then
            MsgBox(ErrorToString, MsgBoxStyle.Critical, "DateiHochladenFTP")
        Else
            MsgBox(ErrorToString, MsgBoxStyle.Critical, "Error")
        End If
        DateiSofortLöschen()

    End Sub
    ''' <summary>
    ''' Uses the same remote layout as PDFDateiHochladenSFTP, a pdf folder under FTPwebpfad. Any
    ''' error only sets pdfhochladenfehlerflagge and shows nothing.
    ''' </summary>
    Public Sub PDFDateiHochladenFTP()
        pdfhochladenfehlerflagge = 0
        On Error GoTo Fehlermeldung
        My.Computer.Network.UploadFile(pdfdateiname, FTPAdresse & "/" & FTPwebpfad & "/pdf/" _
                                       & pdfdateinameohnepfad, FTPUserName, FTPPassword)

        Exit Sub
Fehlermeldung:

        pdfhochladenfehlerflagge = 1

    End Sub

    ''' <summary>
    ''' Must run before OptionenSpeichern, OptionenLaden, DateiHochladenSFTP or DateiHochladenFTP,
    ''' because each builds its paths from heimpfad.
    ''' </summary>
    Public Sub HeimpfadBestimmen()

        heimpfad = My.Application.Info.DirectoryPath

    End Sub


End Module
