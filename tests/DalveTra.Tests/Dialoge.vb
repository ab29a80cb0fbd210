''' <summary>
''' Beantwortet modale Fenster (MsgBox, ShowDialog) während eines Tests: ein Zeitgeber sucht das
''' offene modale Fenster und führt die nächste vorgemerkte Antwort aus. Jedes bediente Fenster
''' wird mit Titel und Text in Gesehen vermerkt; ein unerwartetes wird vermerkt und geschlossen.
''' </summary>
Public Module Dialoge

    Public ReadOnly Gesehen As New List(Of String)
    Private ReadOnly antworten As New Queue(Of Action(Of Form))
    Private ReadOnly erledigt As New HashSet(Of Form)
    Private WithEvents uhr As Timer

    ''' <summary>Klickt im nächsten modalen Fenster den Knopf mit dieser Aufschrift.</summary>
    Public Sub Klicken(ParamArray aufschriften As String())
        For Each aufschrift In aufschriften
            Dim a = aufschrift
            Bedienen(Sub(f) KnopfDrücken(f, a))
        Next
    End Sub

    ''' <summary>Führt die Aktion mit dem nächsten modalen Fenster aus.</summary>
    Public Sub Bedienen(ByVal aktion As Action(Of Form))
        antworten.Enqueue(aktion)
        If uhr Is Nothing Then
            uhr = New Timer With {.Interval = 150}
        End If
        uhr.Enabled = True
    End Sub

    Public Sub Aufräumen()
        antworten.Clear()
        Gesehen.Clear()
        erledigt.Clear()
    End Sub

    Public Function Offen() As Integer
        Return antworten.Count
    End Function

    Public Sub KnopfDrücken(ByVal f As Form, ByVal aufschrift As String)
        ' Die MessageBox von Mono beschriftet ihre Knöpfe englisch.
        Dim namen As New Dictionary(Of String, String) From {{"Ja", "Yes"}, {"Nein", "No"}, {"Abbrechen", "Cancel"}}
        Dim knöpfe = AlleSteuerelemente(f).OfType(Of Button)()
        Dim knopf = knöpfe.FirstOrDefault(Function(b) b.Text.Replace("&", "") = aufschrift OrElse
                                              (namen.ContainsKey(aufschrift) AndAlso b.Text.Replace("&", "") = namen(aufschrift)))
        If knopf Is Nothing Then
            f.Close()
            Throw New Exception("Kein Knopf '" & aufschrift & "' in " & Beschreibung(f) & " (" & String.Join(", ", knöpfe.Select(Function(b) b.Text)) & ")")
        End If
        knopf.PerformClick()
    End Sub

    Public Function AlleSteuerelemente(ByVal c As Control) As IEnumerable(Of Control)
        Dim liste As New List(Of Control)
        For Each k As Control In c.Controls
            liste.Add(k)
            liste.AddRange(AlleSteuerelemente(k))
        Next
        Return liste
    End Function

    ''' <summary>Titel und, bei einer MessageBox, ihr Text.</summary>
    Public Function Beschreibung(ByVal f As Form) As String
        Dim text As String = f.Text
        For Each feld In f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If feld.FieldType Is GetType(String) AndAlso feld.Name.Contains("text") Then
                text &= " | " & CStr(feld.GetValue(f))
            End If
        Next
        Return text
    End Function

    Private Sub uhr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles uhr.Tick
        Dim modal = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not erledigt.Contains(f))
        If modal Is Nothing Then Exit Sub
        erledigt.Add(modal)
        Gesehen.Add(Beschreibung(modal))
        If antworten.Count > 0 Then
            antworten.Dequeue()(modal)
        Else
            Gesehen(Gesehen.Count - 1) = "UNERWARTET: " & Gesehen(Gesehen.Count - 1)
            modal.Close()
        End If
    End Sub

End Module
