''' <summary>
''' Edits the shared holiday array feiertag by sorting entries into an active and an inactive list
''' box according to their enable flag. On load, the form fills both lists from slots 1 to upper
''' bound minus one. The transfer buttons flip enable on entries whose name matches the selected
''' item and move that name between the lists. ButtonNeu appends an enabled entry after
''' feiertag_ende, and OK closes the form before redrawing formmain's PictureBox1.
''' </summary>
Public Class FrmFeiertage
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

    Private Sub FrmFeiertage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Init ListBoxes
        For t = 1 To (feiertag.GetUpperBound(0) - 1)
            ' In Visual Basic string comparison Nothing counts as "", so unused slots fail this
            ' test and are skipped.
            If feiertag(t).name > "" Then
                ' Only enable = 1 counts as active; any other value lands in the inactive list.
                If (feiertag(t).enable = 1) Then
                    ListBoxAktiv.Items.Add(feiertag(t).name)
                Else
                    ListBoxInaktiv.Items.Add(feiertag(t).name)
                End If
            End If
        Next
    End Sub

    'Feiertags-Struktur: name, text, datum, enable, typ, art


    Private Sub ButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNeu.Click
        If TextBoxBezeichnung.Text > "" Then
            ' Increment first, so feiertag_ende keeps pointing at the last filled slot and the new
            ' entry takes the next one.
            feiertag_ende += 1
            feiertag(feiertag_ende).name = TextBoxBezeichnung.Text
            feiertag(feiertag_ende).text = TextBoxBezeichnung.Text
            ' Only the first selected day of the calendar is stored.
            feiertag(feiertag_ende).datum = MonthCalendar1.SelectionStart
            feiertag(feiertag_ende).enable = 1
            feiertag(feiertag_ende).typ = 3
            feiertag(feiertag_ende).art = "Feiertag"
            ListBoxAktiv.Items.Add(feiertag(feiertag_ende).name)
        End If
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        Me.Close()
        formmain.PictureBox1.Refresh()
    End Sub

    Private Sub ButtonAktiv1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAktiv1.Click
        If Not IsNothing(ListBoxInaktiv.SelectedItem) Then
            For t = 1 To (feiertag.GetUpperBound(0) - 1)
                If Not IsNothing(feiertag(t).name) Then
                    ' Each entry with the same name is switched, so two entries named "X" both
                    ' become active and "X" is added twice.
                    If feiertag(t).name = (ListBoxInaktiv.SelectedItem) Then
                        feiertag(t).enable = 1
                        ListBoxAktiv.Items.Add(feiertag(t).name)
                        ListBoxInaktiv.Items.Remove(feiertag(t).name)
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub ButtonInaktiv1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInaktiv1.Click
        If Not IsNothing(ListBoxAktiv.SelectedItem) Then
            For t = 1 To (feiertag.GetUpperBound(0) - 1)
                If Not IsNothing(feiertag(t).name) Then
                    If feiertag(t).name = (ListBoxAktiv.SelectedItem) Then
                        ' Mirror of ButtonAktiv1, setting enable to 0 so Load later places these
                        ' names in the inactive list.
                        feiertag(t).enable = 0
                        ListBoxInaktiv.Items.Add(feiertag(t).name)
                        ListBoxAktiv.Items.Remove(feiertag(t).name)
                    End If
                End If
            Next
        End If
    End Sub


    Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged

    End Sub
End Class
