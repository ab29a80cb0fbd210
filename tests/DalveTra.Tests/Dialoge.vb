''' <summary>
''' Bedient Fenster während eines Tests: ein Zeitgeber sucht das oberste modale Fenster (MsgBox,
''' ShowDialog) oder das erwartete Fenster und führt die nächste vorgemerkte Aktion damit aus.
''' Jedes bediente Fenster wird mit Titel und Text in Gesehen vermerkt; ein modales Fenster, das
''' keine Aktion erwartet, wird nach zehn Sekunden als unerwartet vermerkt und geschlossen.
''' </summary>
Public Module Dialoge

    Public ReadOnly Gesehen As New List(Of String)
    Private ReadOnly antworten As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private WithEvents uhr As Timer
    Private wartend As Form
    Private wartetseit As Date

    ''' <summary>Klickt in der nächsten MsgBox den Knopf mit dieser Aufschrift.</summary>
    Public Sub Klicken(ParamArray aufschriften As String())
        For Each aufschrift In aufschriften
            Dim a = aufschrift
            Bedienen("MsgBox", Sub(f) KnopfDrücken(f, a))
        Next
    End Sub

    ''' <summary>
    ''' Führt die Aktion mit dem Fenster dieses Namens aus, sobald es sichtbar ist ("MsgBox" für
    ''' eine Meldung). Die Aktion darf nicht blockieren: Knöpfe drückt KnopfDrücken verzögert.
    ''' </summary>
    Public Sub Bedienen(ByVal formname As String, ByVal aktion As Action(Of Form))
        antworten.Enqueue(New KeyValuePair(Of String, Action(Of Form))(formname, aktion))
        If uhr Is Nothing Then
            uhr = New Timer With {.Interval = 150}
        End If
        uhr.Enabled = True
    End Sub

    Public Sub Aufräumen()
        antworten.Clear()
        Gesehen.Clear()
    End Sub

    Public Function Offen() As Integer
        Return antworten.Count
    End Function

    ''' <summary>Wartet unter Nachrichtenverarbeitung, bis die Bedingung gilt.</summary>
    Public Function Warten(ByVal bedingung As Func(Of Boolean), Optional ByVal sekunden As Integer = 30) As Boolean
        Dim ende = Date.Now.AddSeconds(sekunden)
        Do Until bedingung()
            If Date.Now > ende Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    Public Sub KnopfDrücken(ByVal f As Form, ByVal aufschrift As String)
        ' Die MessageBox von Mono beschriftet ihre Knöpfe englisch.
        Dim namen As New Dictionary(Of String, String) From {{"Ja", "Yes"}, {"Nein", "No"}, {"Abbrechen", "Cancel"}}
        Dim knöpfe = AlleSteuerelemente(f).OfType(Of Button)()
        Dim knopf = knöpfe.FirstOrDefault(Function(b) b.Text.Replace("&", "") = aufschrift OrElse b.Name = aufschrift OrElse
                                              (namen.ContainsKey(aufschrift) AndAlso b.Text.Replace("&", "") = namen(aufschrift)))
        If knopf Is Nothing Then
            Gesehen.Add("KEIN KNOPF '" & aufschrift & "' in " & Beschreibung(f) & " (" & String.Join(", ", knöpfe.Select(Function(b) b.Text)) & ")")
            f.Close()
            Exit Sub
        End If
        f.BeginInvoke(New MethodInvoker(AddressOf knopf.PerformClick))
    End Sub

    Public Function Steuerelement(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return AlleSteuerelemente(f).OfType(Of T)().First(Function(c) c.Name = name)
    End Function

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
        Dim text As String = f.Name & ": " & f.Text
        For Each feld In f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If feld.FieldType Is GetType(String) AndAlso feld.Name.Contains("text") Then
                text &= " | " & CStr(feld.GetValue(f))
            End If
        Next
        Return text
    End Function

    Private Function IstMeldung(ByVal f As Form) As Boolean
        Return f.GetType().Name.Contains("MessageBox")
    End Function

    Private Sub uhr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles uhr.Tick
        Dim formen = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
        Dim modal = formen.LastOrDefault(Function(f) f.Modal)
        If antworten.Count > 0 Then
            Dim name = antworten.Peek().Key
            Dim ziel As Form
            If name = "MsgBox" Then
                ziel = If(modal IsNot Nothing AndAlso IstMeldung(modal), modal, Nothing)
            ElseIf modal IsNot Nothing Then
                ziel = If(modal.Name = name, modal, Nothing)
            Else
                ziel = formen.LastOrDefault(Function(f) f.Name = name)
            End If
            If ziel IsNot Nothing Then
                wartend = Nothing
                Gesehen.Add(Beschreibung(ziel))
                Console.WriteLine("FENSTER " & Beschreibung(ziel))
                antworten.Dequeue().Value.Invoke(ziel)
                Exit Sub
            End If
        End If
        If modal Is Nothing Then Exit Sub
        If modal IsNot wartend Then
            wartend = modal
            wartetseit = Date.Now
        ElseIf Date.Now > wartetseit.AddSeconds(10) Then
            Gesehen.Add("UNERWARTET: " & Beschreibung(modal))
            Console.WriteLine("UNERWARTET " & Beschreibung(modal))
            wartend = Nothing
            modal.Close()
        End If
    End Sub

End Module
