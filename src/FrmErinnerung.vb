''' <summary>
''' Shows pending reminders as a list and lets the user dismiss or open them. The shared array
''' erinnerung holds indices into termin in slots 1 to erinnerung_ende, and list row n maps to
''' erinnerung(n + 1). Deleting or double-clicking removes that slot by shifting later slots down
''' one and decrementing erinnerung_ende, and Paint rebuilds the rows from the array. Closing the
''' form clears erinnerung_fenster.
''' </summary>
Public Class FrmErinnerung

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        Hide()
    End Sub

    Private Sub ButtonLöschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLöschen.Click
        'objekt aus dem array löschen
        If erinnerung_ende > 1 And ListBox1.SelectedIndex + 1 < ListBox1.Items.Count Then
            ' The shift runs only when the selected row is not the last one: with erinnerung_ende
            ' = 3 and row 0 selected, slots 2 and 3 move to 1 and 2, and a stale copy stays in
            ' slot 3, past the new end.
            For t = ListBox1.SelectedIndex + 1 To erinnerung_ende - 1
                erinnerung(t) = erinnerung(t + 1)
            Next t
        End If

        'ende setzen
        erinnerung_ende = erinnerung_ende - 1
        ' When the last reminder is removed, the form is hidden instead of its row being removed.
        If erinnerung_ende > 0 Then
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        Else
            Hide()
        End If
        ListBox1.SelectedIndex = 0
    End Sub

    Private Sub FrmErinnerung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub FrmErinnerung_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        erinnerung_fenster = False
    End Sub

    Private Sub FrmErinnerung_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Enabled = True
    End Sub

    Private Sub FrmErinnerung_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim auswahl As Integer = ListBox1.SelectedIndex
        ListBox1.Items.Clear()
        ' The list is rebuilt from the array on every paint, and the selected entry stays selected.
        ' Each item shows the text up to the first vbCr, cut to 30 characters.
        For t = 1 To erinnerung_ende
            s = termin(erinnerung(t)).Text
            i = InStr(s, vbCr)
            If i > 0 Then
                s = Strings.Left(s, i - 1)
            End If
            s = Strings.Left(s, 30)
            ListBox1.Items.Add(s)
        Next t
        ' A selection that no longer exists, such as after the last row was removed, falls back to
        ' the first row.
        If auswahl < 0 Or auswahl >= ListBox1.Items.Count Then auswahl = 0
        ListBox1.SelectedIndex = auswahl
    End Sub


    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        ' The termin index is read before the shift below overwrites this slot.
        ClassTermin.index = erinnerung(ListBox1.SelectedIndex + 1)

        'objekt aus dem array löschen
        If erinnerung_ende > 1 And ListBox1.SelectedIndex + 1 < ListBox1.Items.Count Then
            For t = ListBox1.SelectedIndex + 1 To erinnerung_ende - 1
                erinnerung(t) = erinnerung(t + 1)
            Next t
        End If

        'ende setzen
        erinnerung_ende = erinnerung_ende - 1
        If erinnerung_ende > 0 Then
            ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        Else
            Hide()
        End If
        'Programm in den vordergrund holen
        If formmain.WindowState = FormWindowState.Minimized Then formmain.WindowState = FormWindowState.Normal
        ' This runs after ClassTermin.index was set to the opened reminder's termin index.
        formmain.MenuItemTerminBearbeiten.PerformClick()
    End Sub

End Class
