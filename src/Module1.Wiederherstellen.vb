Partial Module Module1

    ' Stand des Forums vor dem letzten Ausschneiden, Einfügen oder Löschen eines Forums (Label75,
    ' Label77, Label85); Label81 stellt ihn für dasselbe Forum wieder her.
    Public textfeldwiederherstellen(14, 32) As String
    Public wiederherstellenforumnummer
    Public wiederherstellenforumname As String
    Public wiederherstellenforumonlineflagge As String
    Public wiederherstellenpasswortadmin As String
    Public wiederherstellenpasswortschreiben As String
    Public wiederherstellenpasswortlesen As String
    Public kalenderflaggewiederherstellen

End Module
