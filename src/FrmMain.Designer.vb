Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Public select_start As Integer
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents MenuItemJahr3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemJahr2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemJahr4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemJahr1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemJahr5 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ContextMenuJahr As System.Windows.Forms.ContextMenu
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents ToolBarButtonJahr As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItemPool As System.Windows.Forms.MenuItem
    Friend WithEvents PanelPool As System.Windows.Forms.Panel
    Friend WithEvents MenuItemNeu As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents PanelTerminText As System.Windows.Forms.Panel
    Friend WithEvents ButtonTagVor As System.Windows.Forms.Button
    Friend WithEvents ButtonTagWeiter As System.Windows.Forms.Button
    Friend WithEvents PictureBoxTerminText As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItemTerminErledigt As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTerminAErledigt As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBoxTerminTag As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItemTerminAOffen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTerminGeplant As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTerminFlexibel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ListViewPool As System.Windows.Forms.ListView
    Friend WithEvents MenuItemTerminFest As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PanelTage As System.Windows.Forms.Panel
    Friend WithEvents MenuItemSchiebeMin As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents PictureBoxName As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItemSchiebeStd As System.Windows.Forms.MenuItem
    Friend WithEvents TimerMinute As System.Windows.Forms.Timer
    Friend WithEvents TimerDoppelklick As System.Windows.Forms.Timer
    Friend WithEvents MenuItemSchiebeJahr As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDateiverknüpfung As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBereinigen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSchiebeMonat As System.Windows.Forms.MenuItem
    Friend WithEvents TimerSpeichern As System.Windows.Forms.Timer
    Friend WithEvents MenuItemSchiebeWoche As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSchiebeTag As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2Bearbeiten As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTerminVerschieben As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2Löschen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTerminLöschen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTerminNeu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTerminBearbeiten As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenuGrafik As System.Windows.Forms.ContextMenu
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents PictureBoxSchieben As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MenuItem2VMinuten As System.Windows.Forms.MenuItem
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents MenuItem2VStunde As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBoxTerminGrafik As System.Windows.Forms.PictureBox
    Friend WithEvents PanelZeitplan As System.Windows.Forms.Panel
    Friend WithEvents MenuItem2VTag As System.Windows.Forms.MenuItem
    Friend WithEvents TimerNetzSpeichern As System.Windows.Forms.Timer
    Friend WithEvents MenuItem2VWoche As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemHilfe As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2VMonat As System.Windows.Forms.MenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents MenuItem2VJahr As System.Windows.Forms.MenuItem
    Friend WithEvents TimerÜberwachung As System.Windows.Forms.Timer
    Friend WithEvents MenuItem2Fest As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2Flexibel As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem2Geplant As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2Erledigt As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2AOffen As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItem2AErledigt As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2Pool As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2Verknüpfung As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemhilfstext As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2Verschieben As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2Status As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAnsicht As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemVorschlag As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAktualisieren As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemMail As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemHomepage As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAnsichtToolbar As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAnsichtMonat As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFreischalten As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAnsichtZeitskala As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAnsichtTerminkalender As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemLaden As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAnsichtTerminpool As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemAnsichtNurZeitskala As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemNotiz As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSpeichernunter As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemGestern As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemHeute As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemSpeichern As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemBestellen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemMorgen As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuItemInfo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemTerminN As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuItemEnde As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemMitglieder As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemDrucken As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuItemTerminStatus As System.Windows.Forms.MenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemFeiertage As System.Windows.Forms.MenuItem

    Friend WithEvents MenuItemOptionen As System.Windows.Forms.MenuItem

    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
End Class
