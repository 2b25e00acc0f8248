Imports Microsoft.Win32

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

#End Region

    ''' <summary>
    ''' Each click flips ansicht_Terminpool and sets the check mark and PanelPool to match, so the
    ''' flag stays the record from which leaving the timeline-only view restores the pool.
    ''' </summary>
    Private Sub MenuItemAnsichtTerminpool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemAnsichtTerminpool.Click

        If ansicht_Terminpool = False Then
            ansicht_Terminpool = True
            MenuItemAnsichtTerminpool.Checked = True
            PanelPool.Visible = True
        Else
            ansicht_Terminpool = False
            MenuItemAnsichtTerminpool.Checked = False
            PanelPool.Visible = False
        End If

    End Sub

    Private Sub MenuItemAnsichtNurZeitskala_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemAnsichtNurZeitskala.Click

        If ansicht_NurZeitskala = False Then
            ' Wie in FrmMain_Load; die Fensterlage wird vorher gemerkt.
            If Me.WindowState = FormWindowState.Normal Then
                fenster_X = Me.Left : fenster_y = Me.Top
                fenster_w = Me.Width : fenster_h = Me.Height
            End If
            ansicht_NurZeitskala = True
            MenuItemAnsichtNurZeitskala.Checked = True

            PanelPool.Visible = False
            PanelTerminText.Visible = False
            TabControl1.Visible = False
            ToolBar1.Visible = False
            PanelTage.Visible = False
            ' The view menu items are disabled so that their ansicht_* flags cannot change while
            ' their controls are hidden.
            MenuItemAnsichtMonat.Enabled = False
            MenuItemAnsichtTerminkalender.Enabled = False
            MenuItemAnsichtToolbar.Enabled = False
            MenuItemAnsichtZeitskala.Enabled = False
            MenuItemAnsichtTerminpool.Enabled = False

            ' Because the flag is set here, the timeline stays visible after this view is left,
            ' even if it was switched off before.
            ansicht_Zeitskala = True
            MenuItemAnsichtZeitskala.Checked = True
            PictureBoxTerminGrafik.Visible = True
            ' Height minus ClientSize.Height is the non-client frame, so the client area fits the
            ' timeline plus the status bar. With a timeline 200 high, a frame of 39 and a status
            ' bar of 22, the window becomes 261.
            Me.Height = PictureBoxTerminGrafik.Height + (Me.Height - ClientSize.Height) + StatusBar1.Height

            Me.Left = 0
            Me.Top = 0
            Me.Width = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        Else
            ' Die anderen Ansichten kommen zurück, wie ihre ansicht_* sagen.
            ansicht_NurZeitskala = False
            MenuItemAnsichtNurZeitskala.Checked = False

            ToolBar1.Visible = ansicht_toolbar
            PanelTage.Visible = ansicht_Monat
            TabControl1.Visible = ansicht_Monat
            PictureBoxTerminGrafik.Visible = ansicht_Zeitskala
            PanelTerminText.Visible = ansicht_Terminkalender
            PanelPool.Visible = ansicht_Terminpool
            MenuItemAnsichtMonat.Enabled = True
            MenuItemAnsichtTerminkalender.Enabled = True
            MenuItemAnsichtToolbar.Enabled = True
            MenuItemAnsichtZeitskala.Enabled = True
            MenuItemAnsichtTerminpool.Enabled = True

            SetDesktopBounds(fenster_X, fenster_y, fenster_w, fenster_h)
        End If

    End Sub

    Private Sub MenuItemGestern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemGestern.Click
        ' Wie der Knopf "Gestern": von heute aus gezählt.
        Datum_Select = Today.AddDays(-1)
        ' Termine_berechnen runs after each date change, as in the other handlers that change
        ' Datum_Select or an appointment.
        Termine_berechnen()
    End Sub

    Private Sub MenuItemHeute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemHeute.Click
        Datum_Select = Today
        Termine_berechnen()
    End Sub

    Private Sub MenuItemMorgen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemMorgen.Click
        Datum_Select = Today.AddDays(1)
        Termine_berechnen()
    End Sub

    Private Sub MenuItemNotiz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemNotiz.Click
        Dim frm As New FrmNotizen
        ' ShowDialog blocks until the notes window closes, so notizen_an is True only while it is
        ' open.
        notizen_an = True
        frm.ShowDialog()
        notizen_an = False
    End Sub

    Private Sub MenuItemTerminN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemTerminN.Click
        MenuItemTerminNeu.PerformClick()
    End Sub

    Private Sub NotifyIcon1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.Click
        Me.Show()
        ' Show, then Normal, then Activate brings a hidden or minimized window back to the front
        ' from the tray icon.
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
    End Sub

    Private Sub PictureBoxName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxName.Click

        ' Die Zeile unter der Maus ist der Mitarbeiter, wie beim Klick in die Monatsübersicht.
        Dim p As Point = PictureBoxName.PointToClient(MousePosition)
        Dim ypos As Double
        ' This uses the same row math as the month grid. With y_screen 1, h_termin 18 and
        ' RectSelectAll.Y 20, Y 65 gives Int(45/18)+1 = 3.
        ypos = p.Y - RectSelectAll.Y
        ypos /= y_screen
        ypos = Int(ypos / h_termin) + 1

        Class_Mitglieder.index = ypos
        If Class_Mitglieder.index < 1 Then
            Class_Mitglieder.index = 1
        End If
        If Class_Mitglieder.index > mitglied_ende Then
            Class_Mitglieder.index = mitglied_ende
        End If
        ' The refresh repaints at once, so the newly selected row shows.
        Me.Refresh()

    End Sub

    Private Sub PictureBoxTerminGrafik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxTerminGrafik.Click
        ' Der Fokus zurück ans Hauptfenster, damit KeyDown auf den gewählten Termin wirkt.
        Me.Focus()
    End Sub

    Private Sub ListViewPool_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewPool.SelectedIndexChanged
        ' pool(Zeile) ist der Termin der Zeile.
        For t = 0 To (ListViewPool.Items.Count - 1)
            ' Every selected row overwrites the index, so the last selected row wins. With no
            ' selection, ClassTermin.index keeps its previous value.
            If ListViewPool.Items.Item(t).Selected Then
                ClassTermin.index = pool(t)
            End If
        Next
    End Sub

End Class
