Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents pd As System.Drawing.Printing.PrintDocument

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmMain))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItemNeu = New System.Windows.Forms.MenuItem
        Me.MenuItemLaden = New System.Windows.Forms.MenuItem
        Me.MenuItemSpeichern = New System.Windows.Forms.MenuItem
        Me.MenuItemSpeichernunter = New System.Windows.Forms.MenuItem
        Me.MenuItemBereinigen = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItemDrucken = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItemEnde = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItemMitglieder = New System.Windows.Forms.MenuItem
        Me.MenuItemOptionen = New System.Windows.Forms.MenuItem
        Me.MenuItemFeiertage = New System.Windows.Forms.MenuItem
        Me.MenuItemNotiz = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItemTerminN = New System.Windows.Forms.MenuItem
        Me.MenuItem2Bearbeiten = New System.Windows.Forms.MenuItem
        Me.MenuItem2Löschen = New System.Windows.Forms.MenuItem
        Me.MenuItem2Verschieben = New System.Windows.Forms.MenuItem
        Me.MenuItem2VMinuten = New System.Windows.Forms.MenuItem
        Me.MenuItem2VStunde = New System.Windows.Forms.MenuItem
        Me.MenuItem2VTag = New System.Windows.Forms.MenuItem
        Me.MenuItem2VWoche = New System.Windows.Forms.MenuItem
        Me.MenuItem2VMonat = New System.Windows.Forms.MenuItem
        Me.MenuItem2VJahr = New System.Windows.Forms.MenuItem
        Me.MenuItem2Status = New System.Windows.Forms.MenuItem
        Me.MenuItem2Fest = New System.Windows.Forms.MenuItem
        Me.MenuItem2Flexibel = New System.Windows.Forms.MenuItem
        Me.MenuItem2Geplant = New System.Windows.Forms.MenuItem
        Me.MenuItem2Erledigt = New System.Windows.Forms.MenuItem
        Me.MenuItem2AOffen = New System.Windows.Forms.MenuItem
        Me.MenuItem2AErledigt = New System.Windows.Forms.MenuItem
        Me.MenuItem2Pool = New System.Windows.Forms.MenuItem
        Me.MenuItem2Verknüpfung = New System.Windows.Forms.MenuItem
        Me.MenuItemAnsicht = New System.Windows.Forms.MenuItem
        Me.MenuItemAnsichtToolbar = New System.Windows.Forms.MenuItem
        Me.MenuItemAnsichtMonat = New System.Windows.Forms.MenuItem
        Me.MenuItemAnsichtZeitskala = New System.Windows.Forms.MenuItem
        Me.MenuItemAnsichtTerminkalender = New System.Windows.Forms.MenuItem
        Me.MenuItemAnsichtTerminpool = New System.Windows.Forms.MenuItem
        Me.MenuItemAnsichtNurZeitskala = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItemGestern = New System.Windows.Forms.MenuItem
        Me.MenuItemHeute = New System.Windows.Forms.MenuItem
        Me.MenuItemMorgen = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItemHilfe = New System.Windows.Forms.MenuItem
        Me.MenuItemhilfstext = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItemHomepage = New System.Windows.Forms.MenuItem
        Me.MenuItemMail = New System.Windows.Forms.MenuItem
        Me.MenuItemAktualisieren = New System.Windows.Forms.MenuItem
        Me.MenuItemVorschlag = New System.Windows.Forms.MenuItem
        Me.MenuItemBestellen = New System.Windows.Forms.MenuItem
        Me.MenuItemFreischalten = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItemInfo = New System.Windows.Forms.MenuItem
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButtonJahr = New System.Windows.Forms.ToolBarButton
        Me.ContextMenuJahr = New System.Windows.Forms.ContextMenu
        Me.MenuItemJahr1 = New System.Windows.Forms.MenuItem
        Me.MenuItemJahr2 = New System.Windows.Forms.MenuItem
        Me.MenuItemJahr3 = New System.Windows.Forms.MenuItem
        Me.MenuItemJahr4 = New System.Windows.Forms.MenuItem
        Me.MenuItemJahr5 = New System.Windows.Forms.MenuItem
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.ContextMenuGrafik = New System.Windows.Forms.ContextMenu
        Me.MenuItemTerminNeu = New System.Windows.Forms.MenuItem
        Me.MenuItemTerminBearbeiten = New System.Windows.Forms.MenuItem
        Me.MenuItemTerminLöschen = New System.Windows.Forms.MenuItem
        Me.MenuItemTerminVerschieben = New System.Windows.Forms.MenuItem
        Me.MenuItemSchiebeMin = New System.Windows.Forms.MenuItem
        Me.MenuItemSchiebeStd = New System.Windows.Forms.MenuItem
        Me.MenuItemSchiebeTag = New System.Windows.Forms.MenuItem
        Me.MenuItemSchiebeWoche = New System.Windows.Forms.MenuItem
        Me.MenuItemSchiebeMonat = New System.Windows.Forms.MenuItem
        Me.MenuItemSchiebeJahr = New System.Windows.Forms.MenuItem
        Me.MenuItemTerminStatus = New System.Windows.Forms.MenuItem
        Me.MenuItemTerminFest = New System.Windows.Forms.MenuItem
        Me.MenuItemTerminFlexibel = New System.Windows.Forms.MenuItem
        Me.MenuItemTerminGeplant = New System.Windows.Forms.MenuItem
        Me.MenuItemTerminErledigt = New System.Windows.Forms.MenuItem
        Me.MenuItemTerminAOffen = New System.Windows.Forms.MenuItem
        Me.MenuItemTerminAErledigt = New System.Windows.Forms.MenuItem
        Me.MenuItemPool = New System.Windows.Forms.MenuItem
        Me.MenuItemDateiverknüpfung = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.pd = New System.Drawing.Printing.PrintDocument
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.TimerÜberwachung = New System.Windows.Forms.Timer(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.TimerNetzSpeichern = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.PanelZeitplan = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PanelTerminText = New System.Windows.Forms.Panel
        Me.PictureBoxTerminTag = New System.Windows.Forms.PictureBox
        Me.PictureBoxTerminText = New System.Windows.Forms.PictureBox
        Me.Splitter3 = New System.Windows.Forms.Splitter
        Me.PanelPool = New System.Windows.Forms.Panel
        Me.ListViewPool = New System.Windows.Forms.ListView
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonTagVor = New System.Windows.Forms.Button
        Me.ButtonTagWeiter = New System.Windows.Forms.Button
        Me.PictureBoxSchieben = New System.Windows.Forms.PictureBox
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.PictureBoxTerminGrafik = New System.Windows.Forms.PictureBox
        Me.PanelTage = New System.Windows.Forms.Panel
        Me.PictureBoxName = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TimerMinute = New System.Windows.Forms.Timer(Me.components)
        Me.TimerDoppelklick = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSpeichern = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelZeitplan.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelTerminText.SuspendLayout()
        Me.PanelPool.SuspendLayout()
        Me.PanelTage.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem10, Me.MenuItemAnsicht, Me.MenuItem13})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemNeu, Me.MenuItemLaden, Me.MenuItemSpeichern, Me.MenuItemSpeichernunter, Me.MenuItemBereinigen, Me.MenuItem7, Me.MenuItemDrucken, Me.MenuItem19, Me.MenuItemEnde})
        Me.MenuItem1.Text = "&Datei"
        '
        'MenuItemNeu
        '
        Me.MenuItemNeu.Index = 0
        Me.MenuItemNeu.Text = "&Neu"
        '
        'MenuItemLaden
        '
        Me.MenuItemLaden.Index = 1
        Me.MenuItemLaden.Text = "&Öffnen"
        '
        'MenuItemSpeichern
        '
        Me.MenuItemSpeichern.Index = 2
        Me.MenuItemSpeichern.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.MenuItemSpeichern.Text = "&Speichern"
        '
        'MenuItemSpeichernunter
        '
        Me.MenuItemSpeichernunter.Index = 3
        Me.MenuItemSpeichernunter.Text = "Speichern &unter"
        '
        'MenuItemBereinigen
        '
        Me.MenuItemBereinigen.Index = 4
        Me.MenuItemBereinigen.Text = "Alte Termin löschen"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 5
        Me.MenuItem7.Text = "-"
        '
        'MenuItemDrucken
        '
        Me.MenuItemDrucken.Index = 6
        Me.MenuItemDrucken.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.MenuItemDrucken.Text = "&Drucken"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 7
        Me.MenuItem19.Text = "-"
        '
        'MenuItemEnde
        '
        Me.MenuItemEnde.Index = 8
        Me.MenuItemEnde.Text = "&Beenden"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 1
        Me.MenuItem10.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemMitglieder, Me.MenuItemOptionen, Me.MenuItemFeiertage, Me.MenuItemNotiz, Me.MenuItem4, Me.MenuItemTerminN, Me.MenuItem2Bearbeiten, Me.MenuItem2Löschen, Me.MenuItem2Verschieben, Me.MenuItem2Status, Me.MenuItem2Pool, Me.MenuItem2Verknüpfung})
        Me.MenuItem10.Text = "&Bearbeiten"
        '
        'MenuItemMitglieder
        '
        Me.MenuItemMitglieder.Index = 0
        Me.MenuItemMitglieder.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.MenuItemMitglieder.Text = "Mitarbeiter"
        '
        'MenuItemOptionen
        '
        Me.MenuItemOptionen.Index = 1
        Me.MenuItemOptionen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.MenuItemOptionen.Text = "&Optionen"
        '
        'MenuItemFeiertage
        '
        Me.MenuItemFeiertage.Index = 2
        Me.MenuItemFeiertage.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.MenuItemFeiertage.Text = "Feiertage"
        '
        'MenuItemNotiz
        '
        Me.MenuItemNotiz.Index = 3
        Me.MenuItemNotiz.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.MenuItemNotiz.Text = "Notiz"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 4
        Me.MenuItem4.Text = "-"
        '
        'MenuItemTerminN
        '
        Me.MenuItemTerminN.Index = 5
        Me.MenuItemTerminN.Shortcut = System.Windows.Forms.Shortcut.CtrlT
        Me.MenuItemTerminN.Text = "Termin neu"
        '
        'MenuItem2Bearbeiten
        '
        Me.MenuItem2Bearbeiten.Enabled = False
        Me.MenuItem2Bearbeiten.Index = 6
        Me.MenuItem2Bearbeiten.Text = "Termin bearbeiten"
        '
        'MenuItem2Löschen
        '
        Me.MenuItem2Löschen.Enabled = False
        Me.MenuItem2Löschen.Index = 7
        Me.MenuItem2Löschen.Text = "Termin löschen"
        '
        'MenuItem2Verschieben
        '
        Me.MenuItem2Verschieben.Enabled = False
        Me.MenuItem2Verschieben.Index = 8
        Me.MenuItem2Verschieben.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2VMinuten, Me.MenuItem2VStunde, Me.MenuItem2VTag, Me.MenuItem2VWoche, Me.MenuItem2VMonat, Me.MenuItem2VJahr})
        Me.MenuItem2Verschieben.Text = "Termin verschieben"
        '
        'MenuItem2VMinuten
        '
        Me.MenuItem2VMinuten.Index = 0
        Me.MenuItem2VMinuten.Text = "30 Minuten"
        '
        'MenuItem2VStunde
        '
        Me.MenuItem2VStunde.Index = 1
        Me.MenuItem2VStunde.Text = "1 Stunde"
        '
        'MenuItem2VTag
        '
        Me.MenuItem2VTag.Index = 2
        Me.MenuItem2VTag.Text = "1 Tag"
        '
        'MenuItem2VWoche
        '
        Me.MenuItem2VWoche.Index = 3
        Me.MenuItem2VWoche.Text = "1 Woche"
        '
        'MenuItem2VMonat
        '
        Me.MenuItem2VMonat.Index = 4
        Me.MenuItem2VMonat.Text = "1 Monat"
        '
        'MenuItem2VJahr
        '
        Me.MenuItem2VJahr.Index = 5
        Me.MenuItem2VJahr.Text = "1 Jahr"
        '
        'MenuItem2Status
        '
        Me.MenuItem2Status.Enabled = False
        Me.MenuItem2Status.Index = 9
        Me.MenuItem2Status.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2Fest, Me.MenuItem2Flexibel, Me.MenuItem2Geplant, Me.MenuItem2Erledigt, Me.MenuItem2AOffen, Me.MenuItem2AErledigt})
        Me.MenuItem2Status.Text = "Terminstatus ändern"
        '
        'MenuItem2Fest
        '
        Me.MenuItem2Fest.Index = 0
        Me.MenuItem2Fest.Text = "fest"
        '
        'MenuItem2Flexibel
        '
        Me.MenuItem2Flexibel.Index = 1
        Me.MenuItem2Flexibel.Text = "flexibel"
        '
        'MenuItem2Geplant
        '
        Me.MenuItem2Geplant.Index = 2
        Me.MenuItem2Geplant.Text = "geplant"
        '
        'MenuItem2Erledigt
        '
        Me.MenuItem2Erledigt.Index = 3
        Me.MenuItem2Erledigt.Text = "erledigt"
        '
        'MenuItem2AOffen
        '
        Me.MenuItem2AOffen.Index = 4
        Me.MenuItem2AOffen.Text = "Aufgabe offen"
        '
        'MenuItem2AErledigt
        '
        Me.MenuItem2AErledigt.Index = 5
        Me.MenuItem2AErledigt.Text = "Aufgabe erledigt"
        '
        'MenuItem2Pool
        '
        Me.MenuItem2Pool.Enabled = False
        Me.MenuItem2Pool.Index = 10
        Me.MenuItem2Pool.Text = "Termin in den Pool"
        '
        'MenuItem2Verknüpfung
        '
        Me.MenuItem2Verknüpfung.Enabled = False
        Me.MenuItem2Verknüpfung.Index = 11
        Me.MenuItem2Verknüpfung.Text = "Dateiverknüpfung öffnen"
        '
        'MenuItemAnsicht
        '
        Me.MenuItemAnsicht.Index = 2
        Me.MenuItemAnsicht.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemAnsichtToolbar, Me.MenuItemAnsichtMonat, Me.MenuItemAnsichtZeitskala, Me.MenuItemAnsichtTerminkalender, Me.MenuItemAnsichtTerminpool, Me.MenuItemAnsichtNurZeitskala, Me.MenuItem5, Me.MenuItemGestern, Me.MenuItemHeute, Me.MenuItemMorgen})
        Me.MenuItemAnsicht.Text = "Ansicht"
        '
        'MenuItemAnsichtToolbar
        '
        Me.MenuItemAnsichtToolbar.Index = 0
        Me.MenuItemAnsichtToolbar.Text = "Toolbar"
        '
        'MenuItemAnsichtMonat
        '
        Me.MenuItemAnsichtMonat.Index = 1
        Me.MenuItemAnsichtMonat.Text = "Monatsüberischt"
        '
        'MenuItemAnsichtZeitskala
        '
        Me.MenuItemAnsichtZeitskala.Index = 2
        Me.MenuItemAnsichtZeitskala.Text = "Zeitskala"
        '
        'MenuItemAnsichtTerminkalender
        '
        Me.MenuItemAnsichtTerminkalender.Index = 3
        Me.MenuItemAnsichtTerminkalender.Text = "Terminkalender"
        '
        'MenuItemAnsichtTerminpool
        '
        Me.MenuItemAnsichtTerminpool.Index = 4
        Me.MenuItemAnsichtTerminpool.Text = "Terminpool"
        '
        'MenuItemAnsichtNurZeitskala
        '
        Me.MenuItemAnsichtNurZeitskala.Index = 5
        Me.MenuItemAnsichtNurZeitskala.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.MenuItemAnsichtNurZeitskala.Text = "nur Zeitskala anzeigen"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 6
        Me.MenuItem5.Text = "-"
        '
        'MenuItemGestern
        '
        Me.MenuItemGestern.Index = 7
        Me.MenuItemGestern.Shortcut = System.Windows.Forms.Shortcut.CtrlG
        Me.MenuItemGestern.Text = "Gestern"
        '
        'MenuItemHeute
        '
        Me.MenuItemHeute.Index = 8
        Me.MenuItemHeute.Shortcut = System.Windows.Forms.Shortcut.CtrlH
        Me.MenuItemHeute.Text = "Heute"
        '
        'MenuItemMorgen
        '
        Me.MenuItemMorgen.Index = 9
        Me.MenuItemMorgen.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        Me.MenuItemMorgen.Text = "Morgen"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 3
        Me.MenuItem13.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemHilfe, Me.MenuItemhilfstext, Me.MenuItem23, Me.MenuItemHomepage, Me.MenuItemMail, Me.MenuItemAktualisieren, Me.MenuItemVorschlag, Me.MenuItemBestellen, Me.MenuItemFreischalten, Me.MenuItem21, Me.MenuItemInfo})
        Me.MenuItem13.Text = "Hilfe"
        '
        'MenuItemHilfe
        '
        Me.MenuItemHilfe.Index = 0
        Me.MenuItemHilfe.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.MenuItemHilfe.Text = "Inhalt"
        '
        'MenuItemhilfstext
        '
        Me.MenuItemhilfstext.Index = 1
        Me.MenuItemhilfstext.Text = "Hilfstexte anzeigen"
        Me.MenuItemhilfstext.Visible = False
        '
        'MenuItem23
        '
        Me.MenuItem23.Index = 2
        Me.MenuItem23.Text = "-"
        '
        'MenuItemHomepage
        '
        Me.MenuItemHomepage.Index = 3
        Me.MenuItemHomepage.Text = "SYDENOR-Homepage"
        '
        'MenuItemMail
        '
        Me.MenuItemMail.Index = 4
        Me.MenuItemMail.Text = "Support"
        '
        'MenuItemAktualisieren
        '
        Me.MenuItemAktualisieren.Index = 5
        Me.MenuItemAktualisieren.Text = "Updates suchen"
        '
        'MenuItemVorschlag
        '
        Me.MenuItemVorschlag.Index = 6
        Me.MenuItemVorschlag.Text = "Verbesserungsvorschlag"
        '
        'MenuItemBestellen
        '
        Me.MenuItemBestellen.Index = 7
        Me.MenuItemBestellen.Text = "Vollversion bestellen"
        '
        'MenuItemFreischalten
        '
        Me.MenuItemFreischalten.Index = 8
        Me.MenuItemFreischalten.Text = "Freischalten"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 9
        Me.MenuItem21.Text = "-"
        '
        'MenuItemInfo
        '
        Me.MenuItemInfo.Index = 10
        Me.MenuItemInfo.Text = "Info"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 536)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(791, 16)
        Me.StatusBar1.TabIndex = 0
        Me.StatusBar1.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.MinWidth = 300
        Me.StatusBarPanel1.Width = 595
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatusBarPanel2.Text = "StatusBarPanel2"
        Me.StatusBarPanel2.Width = 180
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton13, Me.ToolBarButton1, Me.ToolBarButton9, Me.ToolBarButton6, Me.ToolBarButton4, Me.ToolBarButton8, Me.ToolBarButton7, Me.ToolBarButton3, Me.ToolBarButton12, Me.ToolBarButton2, Me.ToolBarButtonJahr})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(791, 44)
        Me.ToolBar1.TabIndex = 1
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.ImageIndex = 8
        Me.ToolBarButton13.Text = "Termin Neu"
        Me.ToolBarButton13.ToolTipText = "Neuen Termin eintragen"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 3
        Me.ToolBarButton1.Text = "Mitarbeiter"
        Me.ToolBarButton1.ToolTipText = "Mitarbeiterverwaltung"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 6
        Me.ToolBarButton9.Text = "Optionen"
        Me.ToolBarButton9.ToolTipText = "Einstellungen"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 10
        Me.ToolBarButton6.Text = "Notizen"
        Me.ToolBarButton6.ToolTipText = "Notizen schreiben und ansehen"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 2
        Me.ToolBarButton4.Text = "Drucken"
        Me.ToolBarButton4.ToolTipText = "Drucken der Daten"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 5
        Me.ToolBarButton8.Text = "Hilfe"
        Me.ToolBarButton8.ToolTipText = "Aufrufen der Hilfe"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 4
        Me.ToolBarButton3.Text = "Gestern"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.ImageIndex = 4
        Me.ToolBarButton12.Text = "Heute"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 4
        Me.ToolBarButton2.Text = "Morgen"
        '
        'ToolBarButtonJahr
        '
        Me.ToolBarButtonJahr.DropDownMenu = Me.ContextMenuJahr
        Me.ToolBarButtonJahr.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButtonJahr.Text = "9999"
        Me.ToolBarButtonJahr.ToolTipText = "Aktuelle Jahr"
        '
        'ContextMenuJahr
        '
        Me.ContextMenuJahr.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemJahr1, Me.MenuItemJahr2, Me.MenuItemJahr3, Me.MenuItemJahr4, Me.MenuItemJahr5})
        '
        'MenuItemJahr1
        '
        Me.MenuItemJahr1.Index = 0
        Me.MenuItemJahr1.Text = "2004"
        '
        'MenuItemJahr2
        '
        Me.MenuItemJahr2.Index = 1
        Me.MenuItemJahr2.Text = "2005"
        '
        'MenuItemJahr3
        '
        Me.MenuItemJahr3.Index = 2
        Me.MenuItemJahr3.Text = "2006"
        '
        'MenuItemJahr4
        '
        Me.MenuItemJahr4.Index = 3
        Me.MenuItemJahr4.Text = "2007"
        '
        'MenuItemJahr5
        '
        Me.MenuItemJahr5.Index = 4
        Me.MenuItemJahr5.Text = "2008"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Silver
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(0, 44)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(791, 28)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(783, 2)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "Januar"
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(783, 2)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "Februar"
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(783, 2)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "März"
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(783, 2)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "April"
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(783, 2)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Mai"
        '
        'TabPage6
        '
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(783, 2)
        Me.TabPage6.TabIndex = 6
        Me.TabPage6.Text = "Juni"
        '
        'TabPage7
        '
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(783, 2)
        Me.TabPage7.TabIndex = 7
        Me.TabPage7.Text = "Juli"
        '
        'TabPage8
        '
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(783, 2)
        Me.TabPage8.TabIndex = 8
        Me.TabPage8.Text = "August"
        '
        'TabPage9
        '
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(783, 2)
        Me.TabPage9.TabIndex = 9
        Me.TabPage9.Text = "September"
        '
        'TabPage10
        '
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(783, 2)
        Me.TabPage10.TabIndex = 10
        Me.TabPage10.Text = "Oktober"
        '
        'TabPage11
        '
        Me.TabPage11.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(783, 2)
        Me.TabPage11.TabIndex = 11
        Me.TabPage11.Text = "November"
        '
        'TabPage12
        '
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(783, 2)
        Me.TabPage12.TabIndex = 12
        Me.TabPage12.Text = "Dezember"
        '
        'ContextMenuGrafik
        '
        Me.ContextMenuGrafik.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemTerminNeu, Me.MenuItemTerminBearbeiten, Me.MenuItemTerminLöschen, Me.MenuItemTerminVerschieben, Me.MenuItemTerminStatus, Me.MenuItemPool, Me.MenuItemDateiverknüpfung})
        '
        'MenuItemTerminNeu
        '
        Me.MenuItemTerminNeu.Index = 0
        Me.MenuItemTerminNeu.Text = "Neuer Termin"
        '
        'MenuItemTerminBearbeiten
        '
        Me.MenuItemTerminBearbeiten.Index = 1
        Me.MenuItemTerminBearbeiten.Text = "bearbeiten"
        '
        'MenuItemTerminLöschen
        '
        Me.MenuItemTerminLöschen.Index = 2
        Me.MenuItemTerminLöschen.Text = "löschen"
        '
        'MenuItemTerminVerschieben
        '
        Me.MenuItemTerminVerschieben.Index = 3
        Me.MenuItemTerminVerschieben.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemSchiebeMin, Me.MenuItemSchiebeStd, Me.MenuItemSchiebeTag, Me.MenuItemSchiebeWoche, Me.MenuItemSchiebeMonat, Me.MenuItemSchiebeJahr})
        Me.MenuItemTerminVerschieben.Text = "verschieben"
        '
        'MenuItemSchiebeMin
        '
        Me.MenuItemSchiebeMin.Index = 0
        Me.MenuItemSchiebeMin.Text = "30 Minuten"
        '
        'MenuItemSchiebeStd
        '
        Me.MenuItemSchiebeStd.Index = 1
        Me.MenuItemSchiebeStd.Text = "1 Stunde"
        '
        'MenuItemSchiebeTag
        '
        Me.MenuItemSchiebeTag.Index = 2
        Me.MenuItemSchiebeTag.Text = "1 Tag"
        '
        'MenuItemSchiebeWoche
        '
        Me.MenuItemSchiebeWoche.Index = 3
        Me.MenuItemSchiebeWoche.Text = "1 Woche"
        '
        'MenuItemSchiebeMonat
        '
        Me.MenuItemSchiebeMonat.Index = 4
        Me.MenuItemSchiebeMonat.Text = "1 Monat"
        '
        'MenuItemSchiebeJahr
        '
        Me.MenuItemSchiebeJahr.Index = 5
        Me.MenuItemSchiebeJahr.Text = "1 Jahr"
        '
        'MenuItemTerminStatus
        '
        Me.MenuItemTerminStatus.Index = 4
        Me.MenuItemTerminStatus.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItemTerminFest, Me.MenuItemTerminFlexibel, Me.MenuItemTerminGeplant, Me.MenuItemTerminErledigt, Me.MenuItemTerminAOffen, Me.MenuItemTerminAErledigt})
        Me.MenuItemTerminStatus.Text = "Status ändern"
        '
        'MenuItemTerminFest
        '
        Me.MenuItemTerminFest.Index = 0
        Me.MenuItemTerminFest.Text = "fest"
        '
        'MenuItemTerminFlexibel
        '
        Me.MenuItemTerminFlexibel.Index = 1
        Me.MenuItemTerminFlexibel.Text = "flexibel"
        '
        'MenuItemTerminGeplant
        '
        Me.MenuItemTerminGeplant.Index = 2
        Me.MenuItemTerminGeplant.Text = "geplant"
        '
        'MenuItemTerminErledigt
        '
        Me.MenuItemTerminErledigt.Index = 3
        Me.MenuItemTerminErledigt.Text = "erledigt"
        '
        'MenuItemTerminAOffen
        '
        Me.MenuItemTerminAOffen.Index = 4
        Me.MenuItemTerminAOffen.Text = "Aufgabe offen"
        '
        'MenuItemTerminAErledigt
        '
        Me.MenuItemTerminAErledigt.Index = 5
        Me.MenuItemTerminAErledigt.Text = "Aufgabe erledigt"
        '
        'MenuItemPool
        '
        Me.MenuItemPool.Index = 5
        Me.MenuItemPool.Text = "In den Pool schieben"
        '
        'MenuItemDateiverknüpfung
        '
        Me.MenuItemDateiverknüpfung.Index = 6
        Me.MenuItemDateiverknüpfung.Text = "Dateiverknüpfung öffnen"
        Me.MenuItemDateiverknüpfung.Visible = False
        '
        'MenuItem32
        '
        Me.MenuItem32.Index = -1
        Me.MenuItem32.Text = ""
        '
        'TimerÜberwachung
        '
        Me.TimerÜberwachung.Interval = 800
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = ""
        '
        'TimerNetzSpeichern
        '
        Me.TimerNetzSpeichern.Interval = 500
        '
        'Panel1
        '
        Me.Panel1.AllowDrop = True
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Splitter2)
        Me.Panel1.Controls.Add(Me.PanelZeitplan)
        Me.Panel1.Controls.Add(Me.PanelTage)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 72)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(791, 464)
        Me.Panel1.TabIndex = 2
        '
        'Splitter2
        '
        Me.Splitter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter2.Location = New System.Drawing.Point(0, 16)
        Me.Splitter2.MinExtra = 150
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(791, 3)
        Me.Splitter2.TabIndex = 14
        Me.Splitter2.TabStop = False
        '
        'PanelZeitplan
        '
        Me.PanelZeitplan.Controls.Add(Me.Panel2)
        Me.PanelZeitplan.Controls.Add(Me.ButtonTagVor)
        Me.PanelZeitplan.Controls.Add(Me.ButtonTagWeiter)
        Me.PanelZeitplan.Controls.Add(Me.PictureBoxSchieben)
        Me.PanelZeitplan.Controls.Add(Me.Splitter1)
        Me.PanelZeitplan.Controls.Add(Me.PictureBoxTerminGrafik)
        Me.PanelZeitplan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelZeitplan.Location = New System.Drawing.Point(0, 16)
        Me.PanelZeitplan.Name = "PanelZeitplan"
        Me.PanelZeitplan.Size = New System.Drawing.Size(791, 448)
        Me.PanelZeitplan.TabIndex = 13
        '
        'Panel2
        '
        Me.Panel2.AllowDrop = True
        Me.Panel2.Controls.Add(Me.PanelTerminText)
        Me.Panel2.Controls.Add(Me.Splitter3)
        Me.Panel2.Controls.Add(Me.PanelPool)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 53)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(791, 395)
        Me.Panel2.TabIndex = 7
        '
        'PanelTerminText
        '
        Me.PanelTerminText.AutoScroll = True
        Me.PanelTerminText.BackColor = System.Drawing.Color.Honeydew
        Me.PanelTerminText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTerminText.Controls.Add(Me.PictureBoxTerminTag)
        Me.PanelTerminText.Controls.Add(Me.PictureBoxTerminText)
        Me.PanelTerminText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTerminText.Location = New System.Drawing.Point(0, 0)
        Me.PanelTerminText.Name = "PanelTerminText"
        Me.PanelTerminText.Size = New System.Drawing.Size(669, 395)
        Me.PanelTerminText.TabIndex = 5
        '
        'PictureBoxTerminTag
        '
        Me.PictureBoxTerminTag.BackColor = System.Drawing.Color.LightSkyBlue
        Me.PictureBoxTerminTag.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxTerminTag.Location = New System.Drawing.Point(24, 16)
        Me.PictureBoxTerminTag.Name = "PictureBoxTerminTag"
        Me.PictureBoxTerminTag.Size = New System.Drawing.Size(616, 32)
        Me.PictureBoxTerminTag.TabIndex = 1
        Me.PictureBoxTerminTag.TabStop = False
        '
        'PictureBoxTerminText
        '
        Me.PictureBoxTerminText.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PictureBoxTerminText.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxTerminText.Location = New System.Drawing.Point(24, 48)
        Me.PictureBoxTerminText.Name = "PictureBoxTerminText"
        Me.PictureBoxTerminText.Size = New System.Drawing.Size(616, 352)
        Me.PictureBoxTerminText.TabIndex = 0
        Me.PictureBoxTerminText.TabStop = False
        '
        'Splitter3
        '
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter3.Location = New System.Drawing.Point(669, 0)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(2, 395)
        Me.Splitter3.TabIndex = 3
        Me.Splitter3.TabStop = False
        '
        'PanelPool
        '
        Me.PanelPool.AllowDrop = True
        Me.PanelPool.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelPool.Controls.Add(Me.ListViewPool)
        Me.PanelPool.Controls.Add(Me.Label1)
        Me.PanelPool.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelPool.Location = New System.Drawing.Point(671, 0)
        Me.PanelPool.Name = "PanelPool"
        Me.PanelPool.Size = New System.Drawing.Size(120, 395)
        Me.PanelPool.TabIndex = 4
        '
        'ListViewPool
        '
        Me.ListViewPool.AllowDrop = True
        Me.ListViewPool.BackColor = System.Drawing.Color.LightGray
        Me.ListViewPool.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewPool.LabelWrap = False
        Me.ListViewPool.Location = New System.Drawing.Point(0, 24)
        Me.ListViewPool.MultiSelect = False
        Me.ListViewPool.Name = "ListViewPool"
        Me.ListViewPool.Size = New System.Drawing.Size(116, 367)
        Me.ListViewPool.TabIndex = 2
        Me.ListViewPool.View = System.Windows.Forms.View.List
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SteelBlue
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Terminpool"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonTagVor
        '
        Me.ButtonTagVor.Image = CType(resources.GetObject("ButtonTagVor.Image"), System.Drawing.Image)
        Me.ButtonTagVor.Location = New System.Drawing.Point(1, 4)
        Me.ButtonTagVor.Name = "ButtonTagVor"
        Me.ButtonTagVor.Size = New System.Drawing.Size(22, 22)
        Me.ButtonTagVor.TabIndex = 6
        Me.ButtonTagVor.TabStop = False
        '
        'ButtonTagWeiter
        '
        Me.ButtonTagWeiter.Image = CType(resources.GetObject("ButtonTagWeiter.Image"), System.Drawing.Image)
        Me.ButtonTagWeiter.Location = New System.Drawing.Point(768, 3)
        Me.ButtonTagWeiter.Name = "ButtonTagWeiter"
        Me.ButtonTagWeiter.Size = New System.Drawing.Size(22, 22)
        Me.ButtonTagWeiter.TabIndex = 5
        Me.ButtonTagWeiter.TabStop = False
        '
        'PictureBoxSchieben
        '
        Me.PictureBoxSchieben.BackColor = System.Drawing.Color.White
        Me.PictureBoxSchieben.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxSchieben.Location = New System.Drawing.Point(24, 8)
        Me.PictureBoxSchieben.Name = "PictureBoxSchieben"
        Me.PictureBoxSchieben.Size = New System.Drawing.Size(64, 24)
        Me.PictureBoxSchieben.TabIndex = 4
        Me.PictureBoxSchieben.TabStop = False
        Me.PictureBoxSchieben.Visible = False
        '
        'Splitter1
        '
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 50)
        Me.Splitter1.MinExtra = 150
        Me.Splitter1.MinSize = 15
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(791, 3)
        Me.Splitter1.TabIndex = 3
        Me.Splitter1.TabStop = False
        '
        'PictureBoxTerminGrafik
        '
        Me.PictureBoxTerminGrafik.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.PictureBoxTerminGrafik.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBoxTerminGrafik.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxTerminGrafik.Name = "PictureBoxTerminGrafik"
        Me.PictureBoxTerminGrafik.Size = New System.Drawing.Size(791, 50)
        Me.PictureBoxTerminGrafik.TabIndex = 0
        Me.PictureBoxTerminGrafik.TabStop = False
        '
        'PanelTage
        '
        Me.PanelTage.AutoScroll = True
        Me.PanelTage.Controls.Add(Me.PictureBoxName)
        Me.PanelTage.Controls.Add(Me.PictureBox1)
        Me.PanelTage.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTage.Location = New System.Drawing.Point(0, 0)
        Me.PanelTage.Name = "PanelTage"
        Me.PanelTage.Size = New System.Drawing.Size(791, 16)
        Me.PanelTage.TabIndex = 15
        '
        'PictureBoxName
        '
        Me.PictureBoxName.Dock = System.Windows.Forms.DockStyle.Right
        Me.PictureBoxName.Location = New System.Drawing.Point(334, 0)
        Me.PictureBoxName.Name = "PictureBoxName"
        Me.PictureBoxName.Size = New System.Drawing.Size(440, 24)
        Me.PictureBoxName.TabIndex = 2
        Me.PictureBoxName.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(264, 24)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'TimerMinute
        '
        Me.TimerMinute.Enabled = True
        Me.TimerMinute.Interval = 10000
        '
        'TimerDoppelklick
        '
        Me.TimerDoppelklick.Enabled = True
        Me.TimerDoppelklick.Interval = 500
        '
        'TimerSpeichern
        '
        Me.TimerSpeichern.Enabled = True
        Me.TimerSpeichern.Interval = 5000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "SYDENOR-Termin"
        '
        'FrmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(791, 552)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolBar1)
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(200, 80)
        Me.Name = "FrmMain"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "SYDENOR-Termin Version 1.00"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelZeitplan.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.PanelTerminText.ResumeLayout(False)
        Me.PanelPool.ResumeLayout(False)
        Me.PanelTage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
