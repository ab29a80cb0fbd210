Partial Module Module1

    ''' <summary>
    ''' Reads the shared field aunkodiert and writes a 1000-character akodiert; MailFelderDekodieren
    ''' reads that field back and refills aunkodiert.
    ''' </summary>
    Sub MailFelderKodieren()

        Dim str1 As String
        Dim Txt As String
        Dim i As Integer
        Dim n2 As Object

        str1 = aunkodiert
        ' The Mid statement overwrites characters but never lengthens a string, so the buffer is
        ' filled to 100 characters first.
        Txt = StrDup(100, "-")   ' fülle auf 100 Stellen auf 
        For i = 1 To 100
            ' Rnd with a positive argument returns the next value in [0,1), so Int(n2 * 10) is 0
            ' to 9 and each pad character is Chr(130) to Chr(139).
            n2 = Rnd(19)
            n2 = Int(n2 * 10) + 130
            Mid(Txt, i, 1) = Chr(n2)
        Next

        ' Text longer than 100 characters is cut at 100, and empty text becomes 100 pad
        ' characters.
        str1 = str1 + Txt
        str1 = Left(str1, 100)

        ' The four blocks pick 100 characters (26, 25, 26 and 23). Output position 1 takes input
        ' position 19, and MailFelderDekodieren takes its position 19 from Txt position 1.
        Txt = Mid(str1, 19, 1) & Mid(str1, 32, 1) & Mid(str1, 67, 1) & Mid(str1, 6, 1) & Mid(str1, 44, 1) & _
        Mid(str1, 37, 1) & Mid(str1, 83, 1) & Mid(str1, 53, 1) & Mid(str1, 85, 1) & Mid(str1, 64, 1) & _
        Mid(str1, 23, 1) & Mid(str1, 31, 1) & Mid(str1, 29, 1) & Mid(str1, 14, 1) & Mid(str1, 82, 1) & _
        Mid(str1, 30, 1) & Mid(str1, 96, 1) & Mid(str1, 72, 1) & Mid(str1, 70, 1) & Mid(str1, 20, 1) & _
        Mid(str1, 66, 1) & Mid(str1, 8, 1) & Mid(str1, 33, 1) & Mid(str1, 45, 1) & Mid(str1, 69, 1) & _
        Mid(str1, 54, 1)

        Txt = Txt & Mid(str1, 2, 1) & Mid(str1, 36, 1) & Mid(str1, 21, 1) & Mid(str1, 41, 1) & Mid(str1, 80, 1) & _
        Mid(str1, 75, 1) & Mid(str1, 40, 1) & Mid(str1, 11, 1) & Mid(str1, 97, 1) & Mid(str1, 92, 1) & _
        Mid(str1, 25, 1) & Mid(str1, 77, 1) & Mid(str1, 52, 1) & Mid(str1, 38, 1) & Mid(str1, 95, 1) & _
        Mid(str1, 89, 1) & Mid(str1, 81, 1) & Mid(str1, 51, 1) & Mid(str1, 39, 1) & Mid(str1, 50, 1) & _
        Mid(str1, 55, 1) & Mid(str1, 60, 1) & Mid(str1, 74, 1) & Mid(str1, 35, 1) & Mid(str1, 47, 1)


        Txt = Txt & Mid(str1, 4, 1) & Mid(str1, 24, 1) & Mid(str1, 61, 1) & Mid(str1, 15, 1) & Mid(str1, 91, 1) & _
        Mid(str1, 16, 1) & Mid(str1, 49, 1) & Mid(str1, 87, 1) & Mid(str1, 71, 1) & Mid(str1, 63, 1) & _
        Mid(str1, 88, 1) & Mid(str1, 59, 1) & Mid(str1, 3, 1) & Mid(str1, 98, 1) & Mid(str1, 7, 1) & _
        Mid(str1, 26, 1) & Mid(str1, 73, 1) & Mid(str1, 28, 1) & Mid(str1, 56, 1) & Mid(str1, 93, 1) & _
        Mid(str1, 12, 1) & Mid(str1, 43, 1) & Mid(str1, 84, 1) & Mid(str1, 86, 1) & Mid(str1, 18, 1) & _
        Mid(str1, 34, 1)

        Txt = Txt & Mid(str1, 100, 1) & Mid(str1, 58, 1) & Mid(str1, 1, 1) & Mid(str1, 99, 1) & Mid(str1, 17, 1) & _
        Mid(str1, 94, 1) & Mid(str1, 46, 1) & Mid(str1, 9, 1) & Mid(str1, 90, 1) & Mid(str1, 68, 1) & _
        Mid(str1, 48, 1) & Mid(str1, 57, 1) & Mid(str1, 27, 1) & Mid(str1, 62, 1) & Mid(str1, 10, 1) & _
        Mid(str1, 78, 1) & Mid(str1, 22, 1) & Mid(str1, 65, 1) & Mid(str1, 42, 1) & Mid(str1, 79, 1) & _
        Mid(str1, 13, 1) & Mid(str1, 5, 1) & Mid(str1, 76, 1)

        str1 = Txt
        akodiert = StrDup(1000, "-") ' fülle auf 1000 Stellen auf 

        ' The filler is Chr(60) to Chr(159), since Int(n2 * 100) is 0 to 99.
        For i = 1 To 1000
            n2 = Rnd(19)
            n2 = Int(n2 * 100) + 60
            Mid(akodiert, i, 1) = Chr(n2)
        Next


        ' The 100 characters land on every fifth position from 105 (i=1) to 600 (i=100), each
        ' stored as its complement to 255, so "A" (65) becomes Chr(190).
        For i = 1 To 100
            n2 = i * 5 + 100
            Mid(akodiert, n2, 1) = Chr(255 - Asc(Mid(str1, i, 1)))
        Next

    End Sub

    Sub MailFelderDekodieren()

        Dim str1 As String
        Dim Txt As String
        Dim i As Integer
        Dim n2 As Object

        ' A value shorter than 100 characters leaves aunkodiert as it was.
        If Len(akodiert) < 100 Then Exit Sub  ' keine Einträge vorhanden

        Txt = StrDup(100, "-") ' fülle auf 100 Stellen auf 

        ' Reads positions 105 to 600 and complements each character again, which undoes the
        ' complement step of MailFelderKodieren.
        For i = 1 To 100
            n2 = i * 5 + 100
            Mid(Txt, i, 1) = Chr(255 - Asc(Mid(akodiert, n2, 1)))
        Next

        str1 = Mid(Txt, 80, 1) & Mid(Txt, 27, 1) & Mid(Txt, 64, 1) & Mid(Txt, 52, 1) & Mid(Txt, 99, 1) & _
                Mid(Txt, 4, 1) & Mid(Txt, 66, 1) & Mid(Txt, 22, 1) & Mid(Txt, 85, 1) & Mid(Txt, 92, 1) & _
                Mid(Txt, 34, 1) & Mid(Txt, 72, 1) & Mid(Txt, 98, 1) & Mid(Txt, 14, 1) & Mid(Txt, 55, 1) & _
                Mid(Txt, 57, 1) & Mid(Txt, 82, 1) & Mid(Txt, 76, 1) & Mid(Txt, 1, 1) & Mid(Txt, 20, 1) & _
                Mid(Txt, 29, 1) & Mid(Txt, 94, 1) & Mid(Txt, 11, 1) & Mid(Txt, 53, 1) & Mid(Txt, 37, 1)

        str1 = str1 & Mid(Txt, 67, 1) & Mid(Txt, 90, 1) & Mid(Txt, 69, 1) & Mid(Txt, 13, 1) & Mid(Txt, 16, 1) & _
                Mid(Txt, 12, 1) & Mid(Txt, 2, 1) & Mid(Txt, 23, 1) & Mid(Txt, 77, 1) & Mid(Txt, 50, 1) & _
                Mid(Txt, 28, 1) & Mid(Txt, 6, 1) & Mid(Txt, 40, 1) & Mid(Txt, 45, 1) & Mid(Txt, 33, 1) & _
                Mid(Txt, 30, 1) & Mid(Txt, 96, 1) & Mid(Txt, 73, 1) & Mid(Txt, 5, 1) & Mid(Txt, 24, 1) & _
                Mid(Txt, 84, 1) & Mid(Txt, 51, 1) & Mid(Txt, 88, 1) & Mid(Txt, 58, 1) & Mid(Txt, 46, 1)

        str1 = str1 & Mid(Txt, 44, 1) & Mid(Txt, 39, 1) & Mid(Txt, 8, 1) & Mid(Txt, 26, 1) & Mid(Txt, 47, 1) & _
                Mid(Txt, 70, 1) & Mid(Txt, 89, 1) & Mid(Txt, 79, 1) & Mid(Txt, 63, 1) & Mid(Txt, 48, 1) & _
                Mid(Txt, 54, 1) & Mid(Txt, 91, 1) & Mid(Txt, 61, 1) & Mid(Txt, 10, 1) & Mid(Txt, 95, 1) & _
                Mid(Txt, 21, 1) & Mid(Txt, 3, 1) & Mid(Txt, 87, 1) & Mid(Txt, 25, 1) & Mid(Txt, 19, 1) & _
                Mid(Txt, 60, 1) & Mid(Txt, 18, 1) & Mid(Txt, 68, 1) & Mid(Txt, 49, 1) & Mid(Txt, 32, 1)

        str1 = str1 & Mid(Txt, 100, 1) & Mid(Txt, 38, 1) & Mid(Txt, 93, 1) & Mid(Txt, 97, 1) & Mid(Txt, 31, 1) & _
                Mid(Txt, 43, 1) & Mid(Txt, 15, 1) & Mid(Txt, 7, 1) & Mid(Txt, 74, 1) & Mid(Txt, 9, 1) & _
                Mid(Txt, 75, 1) & Mid(Txt, 59, 1) & Mid(Txt, 62, 1) & Mid(Txt, 42, 1) & Mid(Txt, 86, 1) & _
                Mid(Txt, 56, 1) & Mid(Txt, 36, 1) & Mid(Txt, 71, 1) & Mid(Txt, 83, 1) & Mid(Txt, 41, 1) & _
                Mid(Txt, 17, 1) & Mid(Txt, 35, 1) & Mid(Txt, 65, 1) & Mid(Txt, 81, 1) & Mid(Txt, 78, 1)

        ' Trailing characters from 130 to 140 are removed, which covers the 130 to 139 padding.
        ' Such a character at the end of the original text is removed too.
        While Asc(Right(str1, 1)) >= 130 And Asc(Right(str1, 1)) <= 140
            ' When every character is padding, the result is empty, and the loop stops before Asc
            ' would read an empty string.
            If Len(str1) = 1 Then
                str1 = ""
                Exit While
            End If
            str1 = Left(str1, Len(str1) - 1)
        End While

        aunkodiert = str1

    End Sub

    ''' <summary>
    ''' Reverses aunkodiert into akodiert and complements each character to 255. A character whose
    ''' complement would be 13 or 10, that is Chr(242) or Chr(245), is stored as Chr(143) or
    ''' Chr(144) instead, so akodiert holds no carriage return or line feed. Empty input gives an
    ''' empty akodiert.
    ''' </summary>
    Sub EintragKodieren()
        Dim str1 As String
        Dim i As Integer

        ' Copying first gives str1 the right length, because the Mid statement can only overwrite.
        ' For example, "abc" becomes "cba".
        str1 = aunkodiert
        For i = 1 To Len(aunkodiert)
            Mid(str1, i, 1) = Mid(aunkodiert, Len(aunkodiert) - (i - 1), 1)
        Next
        akodiert = str1
        For i = 1 To Len(str1)
            If 255 - Asc(Mid(str1, i, 1)) <> 13 And 255 - Asc(Mid(str1, i, 1)) <> 10 Then
                Mid(akodiert, i, 1) = Chr(255 - Asc(Mid(str1, i, 1)))
            Else
                If 255 - Asc(Mid(str1, i, 1)) = 13 Then Mid(akodiert, i, 1) = Chr(143)
                If 255 - Asc(Mid(str1, i, 1)) = 10 Then Mid(akodiert, i, 1) = Chr(144)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reverses akodiert into aunkodiert, then complements each character to 255.
    ''' </summary>
    Sub EintragDekodieren()
        Dim str1 As String
        Dim i As Integer

        str1 = akodiert
        For i = 1 To Len(akodiert)
            Mid(str1, i, 1) = Mid(akodiert, Len(akodiert) - (i - 1), 1)
        Next        ' Reihenfolge invertieren

        aunkodiert = str1
        ' A stored character whose complement is 143 or 144, that is Chr(112) or Chr(111), becomes
        ' Chr(13) or Chr(10). Every other character gets its complement back.
        For i = 1 To Len(str1)
            If 255 - Asc(Mid(str1, i, 1)) <> 143 And 255 - Asc(Mid(str1, i, 1)) <> 144 Then
                Mid(aunkodiert, i, 1) = Chr(255 - Asc(Mid(str1, i, 1)))
            Else
                If 255 - Asc(Mid(str1, i, 1)) = 143 Then Mid(aunkodiert, i, 1) = Chr(13)
                If 255 - Asc(Mid(str1, i, 1)) = 144 Then Mid(aunkodiert, i, 1) = Chr(10)
            End If
        Next
    End Sub

End Module
