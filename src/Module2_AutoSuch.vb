Module Module2_AutoSuch

    ''' <summary>
    ''' Deletes the local copies of documents in heimpfad: the files whose extension is one of
    ''' those of Form24's upload filter (OpenFileDialog1.Filter in Form24.Button2).
    ''' </summary>
    Public Sub LokaleDokumenteLöschen()
        Dim endung As String

        On Error Resume Next

        For Each loDatei As String In My.Computer.FileSystem.GetFiles(heimpfad, FileIO.SearchOption.SearchTopLevelOnly, "*")
            endung = LCase(System.IO.Path.GetExtension(loDatei))
            Select Case endung
                Case ".docx", ".doc", ".jpg", ".jpeg", ".bmp", ".png", ".gif", ".txt", ".rtf", ".pdf", ".odt"
                    SetAttr(loDatei, vbNormal)
                    Kill(loDatei)
            End Select
        Next

    End Sub

End Module
