''' <summary>
''' A dialog for managing the shared staff list `mitglied`, which holds members at 1..mitglied_ende,
''' where list row n - 1 shows member n. Adding, renaming and deleting each change the shared arrays
''' directly, refill the list through liste_füllen, and then call Termine_berechnen. Deleting also
''' renumbers the Mitarbeiter field of every entry in termin so that references still point at the
''' same people. The shared Class_Mitglieder.index is kept on the same person where possible.
''' Closing the dialog saves nothing extra, because every change is already in the shared state.
''' </summary>
Public Class FrmMitglieder
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

    Private Sub FrmMitglieder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Preselects the row of the member currently chosen in the main window.
        liste_füllen(Class_Mitglieder.index)
    End Sub

    ''' <summary>
    ''' Listet mitglied(1..mitglied_ende); Zeile n - 1 ist Mitarbeiter n.
    ''' </summary>
    Private Sub liste_füllen(ByVal auswahl As Integer)
        ListBoxMitglieder.Items.Clear()
        For t As Integer = 1 To mitglied_ende
            ListBoxMitglieder.Items.Add(mitglied(t).name)
        Next
        ' An index outside 1..mitglied_ende, such as 0, leaves no row selected.
        If auswahl >= 1 And auswahl <= mitglied_ende Then ListBoxMitglieder.SelectedIndex = auswahl - 1
    End Sub

    Private Sub ListBoxMitglieder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxMitglieder.SelectedIndexChanged
        If ListBoxMitglieder.SelectedIndex >= 0 Then
            ' Only fills the text box; the name is written back only by ButtonUmbenennen.
            TextBoxName.Text = mitglied(ListBoxMitglieder.SelectedIndex + 1).name
        End If
    End Sub

    Private Sub ButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNeu.Click
        ' Die Obergrenze bleibt mitglied_ende + 1; der neue Platz bekommt die Startwerte.
        mitglied_ende += 1
        ' Preserve keeps all existing members while the array grows by one slot.
        ReDim Preserve mitglied(mitglied_ende + 1)
        mitglied(mitglied_ende) = Nothing
        init_mitglied(mitglied_ende)
        liste_füllen(mitglied_ende)
        ' Called after every change to the member list, as daten_laden also does.
        Termine_berechnen()
    End Sub

    Private Sub ButtonUmbenennen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUmbenennen.Click
        ' Needs a selected row and a non-empty name.
        If ListBoxMitglieder.SelectedIndex >= 0 And TextBoxName.Text > "" Then
            ' Uses the shared helper variable i from ModGlobal to hold the member number (row +
            ' 1).
            i = ListBoxMitglieder.SelectedIndex + 1
            mitglied(i).name = TextBoxName.Text
            liste_füllen(i)
            Termine_berechnen()
        End If
    End Sub

    Private Sub ButtonLöschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLöschen.Click
        If ListBoxMitglieder.SelectedIndex < 0 Then Exit Sub
        ' At least one member must always remain.
        If mitglied_ende <= 1 Then
            sf.MSG("Hinweis", "Der letzte Mitarbeiter kann nicht gelöscht werden!", ClassSFTools.MyMessageBox.Ok)
            Exit Sub
        End If
        Dim n As Integer = ListBoxMitglieder.SelectedIndex + 1
        ' Nothing is changed unless the dialog answer equals "ja".
        If sf.MSG("Mitarbeiter löschen", "Soll der Mitarbeiter " & mitglied(n).name & " gelöscht werden? Seine Termine kommen in den Terminpool.", ClassSFTools.MyMessageBox.Frage) = "ja" Then
            ' Seine Termine in den Pool, die der folgenden Mitarbeiter rücken eine Zeile nach oben.
            For t As Integer = 1 To ClassTermin.count
                ' Example: deleting member 2 of 4 moves member 2's entries to 0 (the pool),
                ' renumbers 3 to 2 and 4 to 3, and leaves 1 unchanged.
                If termin(t).Mitarbeiter = n Then
                    termin(t).Mitarbeiter = 0
                ElseIf termin(t).Mitarbeiter > n Then
                    termin(t).Mitarbeiter -= 1
                End If
            Next
            ' Closes the gap by moving every later member down by one slot.
            For t As Integer = n To mitglied_ende - 1
                mitglied(t) = mitglied(t + 1)
            Next
            ' The last slot is emptied before the count shrinks, so no member object is held
            ' twice.
            mitglied(mitglied_ende) = Nothing
            mitglied_ende -= 1
            ReDim Preserve mitglied(mitglied_ende + 1)
            ' Der gewählte Mitarbeiter bleibt derselbe, solange es ihn gibt.
            If Class_Mitglieder.index > n Or Class_Mitglieder.index > mitglied_ende Then
                Class_Mitglieder.index -= 1
            End If
            ' Keeps row n selected, or selects the new last row when the last member was deleted.
            liste_füllen(Math.Min(n, mitglied_ende))
            Termine_berechnen()
        End If
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        ' Only closes the dialog; all changes are already in the shared arrays.
        Me.Close()
    End Sub
End Class
