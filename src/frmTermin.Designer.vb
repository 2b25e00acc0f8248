<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTermin
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents LabelBeginn As System.Windows.Forms.Label
    Friend WithEvents DateTimePickerBeginn As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerBeginnZeit As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerEnde As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickerEndeZeit As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabelEnde As System.Windows.Forms.Label
    Friend WithEvents Group1 As System.Windows.Forms.GroupBox

    Friend WithEvents ComboBoxStatus As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonAbbruch As System.Windows.Forms.Button
    Friend WithEvents ComboBoxDauer As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxTermin As System.Windows.Forms.TextBox
    Friend WithEvents ButtonProgrammstart As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBoxWiederholung As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownWRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDownEnde As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePickerWEnde As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBoxWTag As System.Windows.Forms.ComboBox
    Friend WithEvents LabelWAbstand As System.Windows.Forms.Label
    Friend WithEvents LabelTerminen As System.Windows.Forms.Label
    Friend WithEvents ComboBoxErinnerung As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxProgrammstart As System.Windows.Forms.TextBox
    Friend WithEvents ButtonLöschen As System.Windows.Forms.Button
    Friend WithEvents ComboBoxExtra As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTermin))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBoxDauer = New System.Windows.Forms.ComboBox
        Me.ComboBoxStatus = New System.Windows.Forms.ComboBox
        Me.LabelEnde = New System.Windows.Forms.Label
        Me.DateTimePickerEndeZeit = New System.Windows.Forms.DateTimePicker
        Me.DateTimePickerEnde = New System.Windows.Forms.DateTimePicker
        Me.DateTimePickerBeginnZeit = New System.Windows.Forms.DateTimePicker
        Me.DateTimePickerBeginn = New System.Windows.Forms.DateTimePicker
        Me.LabelBeginn = New System.Windows.Forms.Label
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.Group1 = New System.Windows.Forms.GroupBox
        Me.TextBoxTermin = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ComboBoxExtra = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboBoxErinnerung = New System.Windows.Forms.ComboBox
        Me.ButtonProgrammstart = New System.Windows.Forms.Button
        Me.TextBoxProgrammstart = New System.Windows.Forms.TextBox
        Me.ButtonAbbruch = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ComboBoxWTag = New System.Windows.Forms.ComboBox
        Me.DateTimePickerWEnde = New System.Windows.Forms.DateTimePicker
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.NumericUpDownEnde = New System.Windows.Forms.NumericUpDown
        Me.LabelTerminen = New System.Windows.Forms.Label
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.NumericUpDownWRate = New System.Windows.Forms.NumericUpDown
        Me.ComboBoxWiederholung = New System.Windows.Forms.ComboBox
        Me.LabelWAbstand = New System.Windows.Forms.Label
        Me.ButtonLöschen = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.Group1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NumericUpDownEnde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownWRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboBoxDauer)
        Me.GroupBox1.Controls.Add(Me.ComboBoxStatus)
        Me.GroupBox1.Controls.Add(Me.LabelEnde)
        Me.GroupBox1.Controls.Add(Me.DateTimePickerEndeZeit)
        Me.GroupBox1.Controls.Add(Me.DateTimePickerEnde)
        Me.GroupBox1.Controls.Add(Me.DateTimePickerBeginnZeit)
        Me.GroupBox1.Controls.Add(Me.DateTimePickerBeginn)
        Me.GroupBox1.Controls.Add(Me.LabelBeginn)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(568, 96)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Zeitangaben"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(368, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Status"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(368, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Dauer"
        '
        'ComboBoxDauer
        '
        Me.ComboBoxDauer.Items.AddRange(New Object() {"ganztägig", "5 min", "10 min", "15 min", "30 min", "45 min", "1 Stunde", "2 Stunden", "3 Stunden"})
        Me.ComboBoxDauer.Location = New System.Drawing.Point(416, 32)
        Me.ComboBoxDauer.Name = "ComboBoxDauer"
        Me.ComboBoxDauer.Size = New System.Drawing.Size(136, 21)
        Me.ComboBoxDauer.TabIndex = 9
        Me.ComboBoxDauer.TabStop = False
        Me.ComboBoxDauer.Text = "ComboBox1"
        '
        'ComboBoxStatus
        '
        Me.ComboBoxStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStatus.Items.AddRange(New Object() {"fester Termin", "flexibeler Termin", "geplanter Termin", "erledigter Termin", "Aufgabe offen", "Aufgabe erledigt", "Tagesinfo"})
        Me.ComboBoxStatus.Location = New System.Drawing.Point(416, 56)
        Me.ComboBoxStatus.Name = "ComboBoxStatus"
        Me.ComboBoxStatus.Size = New System.Drawing.Size(136, 21)
        Me.ComboBoxStatus.TabIndex = 8
        Me.ComboBoxStatus.TabStop = False
        '
        'LabelEnde
        '
        Me.LabelEnde.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelEnde.Location = New System.Drawing.Point(16, 56)
        Me.LabelEnde.Name = "LabelEnde"
        Me.LabelEnde.Size = New System.Drawing.Size(56, 16)
        Me.LabelEnde.TabIndex = 6
        Me.LabelEnde.Text = "Endet um"
        '
        'DateTimePickerEndeZeit
        '
        Me.DateTimePickerEndeZeit.CustomFormat = "HH:mm"
        Me.DateTimePickerEndeZeit.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerEndeZeit.Location = New System.Drawing.Point(272, 56)
        Me.DateTimePickerEndeZeit.Name = "DateTimePickerEndeZeit"
        Me.DateTimePickerEndeZeit.ShowUpDown = True
        Me.DateTimePickerEndeZeit.Size = New System.Drawing.Size(64, 20)
        Me.DateTimePickerEndeZeit.TabIndex = 5
        Me.DateTimePickerEndeZeit.TabStop = False
        '
        'DateTimePickerEnde
        '
        Me.DateTimePickerEnde.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DateTimePickerEnde.Location = New System.Drawing.Point(72, 56)
        Me.DateTimePickerEnde.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePickerEnde.Name = "DateTimePickerEnde"
        Me.DateTimePickerEnde.Size = New System.Drawing.Size(192, 20)
        Me.DateTimePickerEnde.TabIndex = 4
        Me.DateTimePickerEnde.TabStop = False
        '
        'DateTimePickerBeginnZeit
        '
        Me.DateTimePickerBeginnZeit.CustomFormat = "HH:mm"
        Me.DateTimePickerBeginnZeit.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePickerBeginnZeit.Location = New System.Drawing.Point(272, 32)
        Me.DateTimePickerBeginnZeit.Name = "DateTimePickerBeginnZeit"
        Me.DateTimePickerBeginnZeit.ShowUpDown = True
        Me.DateTimePickerBeginnZeit.Size = New System.Drawing.Size(64, 20)
        Me.DateTimePickerBeginnZeit.TabIndex = 3
        Me.DateTimePickerBeginnZeit.TabStop = False
        '
        'DateTimePickerBeginn
        '
        Me.DateTimePickerBeginn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DateTimePickerBeginn.Location = New System.Drawing.Point(72, 32)
        Me.DateTimePickerBeginn.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePickerBeginn.Name = "DateTimePickerBeginn"
        Me.DateTimePickerBeginn.Size = New System.Drawing.Size(192, 20)
        Me.DateTimePickerBeginn.TabIndex = 2
        Me.DateTimePickerBeginn.TabStop = False
        '
        'LabelBeginn
        '
        Me.LabelBeginn.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelBeginn.Location = New System.Drawing.Point(16, 32)
        Me.LabelBeginn.Name = "LabelBeginn"
        Me.LabelBeginn.Size = New System.Drawing.Size(56, 16)
        Me.LabelBeginn.TabIndex = 1
        Me.LabelBeginn.Text = "Beginnt um"
        '
        'ButtonOk
        '
        Me.ButtonOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOk.Location = New System.Drawing.Point(504, 472)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(72, 24)
        Me.ButtonOk.TabIndex = 2
        Me.ButtonOk.Text = "Ok"
        '
        'Group1
        '
        Me.Group1.Controls.Add(Me.TextBoxTermin)
        Me.Group1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Group1.Location = New System.Drawing.Point(8, 120)
        Me.Group1.Name = "Group1"
        Me.Group1.Size = New System.Drawing.Size(568, 168)
        Me.Group1.TabIndex = 2
        Me.Group1.TabStop = False
        Me.Group1.Text = "Termintexteingabe"
        '
        'TextBoxTermin
        '
        Me.TextBoxTermin.Location = New System.Drawing.Point(16, 24)
        Me.TextBoxTermin.Multiline = True
        Me.TextBoxTermin.Name = "TextBoxTermin"
        Me.TextBoxTermin.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxTermin.Size = New System.Drawing.Size(536, 128)
        Me.TextBoxTermin.TabIndex = 1
        Me.TextBoxTermin.Text = "TextBox1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ComboBoxExtra)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.ComboBoxErinnerung)
        Me.GroupBox2.Controls.Add(Me.ButtonProgrammstart)
        Me.GroupBox2.Controls.Add(Me.TextBoxProgrammstart)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(8, 296)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(568, 56)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Extras"
        '
        'ComboBoxExtra
        '
        Me.ComboBoxExtra.Items.AddRange(New Object() {"keine Extras", "Dateiverknüpfung", "Programmstart", "Programm beenden"})
        Me.ComboBoxExtra.Location = New System.Drawing.Point(248, 24)
        Me.ComboBoxExtra.Name = "ComboBoxExtra"
        Me.ComboBoxExtra.Size = New System.Drawing.Size(120, 21)
        Me.ComboBoxExtra.TabIndex = 11
        Me.ComboBoxExtra.Text = "ComboBox1"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 16)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Erinnerung"
        '
        'ComboBoxErinnerung
        '
        Me.ComboBoxErinnerung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxErinnerung.Items.AddRange(New Object() {"keine Erinnnerung", "1 Tag", "2 Tage", "3 Tage", "4 Tage", "5 Tage", "6 Tage", "7 Tage", "5  min", "10 min", "15 min", "30 min", "1 Stunde", "2 Stunden", "3 Stunden", "4 Stunden", "5 Stunden", "6 Stunden", "7 Stunden"})
        Me.ComboBoxErinnerung.Location = New System.Drawing.Point(88, 24)
        Me.ComboBoxErinnerung.Name = "ComboBoxErinnerung"
        Me.ComboBoxErinnerung.Size = New System.Drawing.Size(136, 21)
        Me.ComboBoxErinnerung.TabIndex = 8
        Me.ComboBoxErinnerung.TabStop = False
        '
        'ButtonProgrammstart
        '
        Me.ButtonProgrammstart.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonProgrammstart.Location = New System.Drawing.Point(520, 24)
        Me.ButtonProgrammstart.Name = "ButtonProgrammstart"
        Me.ButtonProgrammstart.Size = New System.Drawing.Size(32, 16)
        Me.ButtonProgrammstart.TabIndex = 7
        Me.ButtonProgrammstart.TabStop = False
        Me.ButtonProgrammstart.Text = "..."
        Me.ButtonProgrammstart.Visible = False
        '
        'TextBoxProgrammstart
        '
        Me.TextBoxProgrammstart.Location = New System.Drawing.Point(376, 24)
        Me.TextBoxProgrammstart.Name = "TextBoxProgrammstart"
        Me.TextBoxProgrammstart.Size = New System.Drawing.Size(136, 20)
        Me.TextBoxProgrammstart.TabIndex = 6
        Me.TextBoxProgrammstart.TabStop = False
        Me.TextBoxProgrammstart.Text = ""
        Me.TextBoxProgrammstart.Visible = False
        '
        'ButtonAbbruch
        '
        Me.ButtonAbbruch.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonAbbruch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonAbbruch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAbbruch.Location = New System.Drawing.Point(8, 472)
        Me.ButtonAbbruch.Name = "ButtonAbbruch"
        Me.ButtonAbbruch.Size = New System.Drawing.Size(72, 24)
        Me.ButtonAbbruch.TabIndex = 3
        Me.ButtonAbbruch.Text = "Abbruch"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ComboBoxWTag)
        Me.GroupBox3.Controls.Add(Me.DateTimePickerWEnde)
        Me.GroupBox3.Controls.Add(Me.RadioButton3)
        Me.GroupBox3.Controls.Add(Me.NumericUpDownEnde)
        Me.GroupBox3.Controls.Add(Me.LabelTerminen)
        Me.GroupBox3.Controls.Add(Me.RadioButton2)
        Me.GroupBox3.Controls.Add(Me.RadioButton1)
        Me.GroupBox3.Controls.Add(Me.NumericUpDownWRate)
        Me.GroupBox3.Controls.Add(Me.ComboBoxWiederholung)
        Me.GroupBox3.Controls.Add(Me.LabelWAbstand)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(8, 360)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(568, 96)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Serientermin"
        '
        'ComboBoxWTag
        '
        Me.ComboBoxWTag.Items.AddRange(New Object() {"Tage"})
        Me.ComboBoxWTag.Location = New System.Drawing.Point(448, 24)
        Me.ComboBoxWTag.Name = "ComboBoxWTag"
        Me.ComboBoxWTag.Size = New System.Drawing.Size(104, 21)
        Me.ComboBoxWTag.TabIndex = 14
        Me.ComboBoxWTag.TabStop = False
        Me.ComboBoxWTag.Text = "Tage"
        Me.ComboBoxWTag.Visible = False
        '
        'DateTimePickerWEnde
        '
        Me.DateTimePickerWEnde.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePickerWEnde.Location = New System.Drawing.Point(448, 64)
        Me.DateTimePickerWEnde.Name = "DateTimePickerWEnde"
        Me.DateTimePickerWEnde.Size = New System.Drawing.Size(104, 20)
        Me.DateTimePickerWEnde.TabIndex = 13
        Me.DateTimePickerWEnde.TabStop = False
        Me.DateTimePickerWEnde.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioButton3.Location = New System.Drawing.Point(344, 64)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(88, 16)
        Me.RadioButton3.TabIndex = 12
        Me.RadioButton3.Text = "endet am"
        Me.RadioButton3.Visible = False
        '
        'NumericUpDownEnde
        '
        Me.NumericUpDownEnde.Location = New System.Drawing.Point(200, 64)
        Me.NumericUpDownEnde.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownEnde.Name = "NumericUpDownEnde"
        Me.NumericUpDownEnde.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDownEnde.TabIndex = 11
        Me.NumericUpDownEnde.TabStop = False
        Me.NumericUpDownEnde.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownEnde.Visible = False
        '
        'LabelTerminen
        '
        Me.LabelTerminen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelTerminen.Location = New System.Drawing.Point(256, 64)
        Me.LabelTerminen.Name = "LabelTerminen"
        Me.LabelTerminen.Size = New System.Drawing.Size(96, 16)
        Me.LabelTerminen.TabIndex = 10
        Me.LabelTerminen.Text = "Terminen"
        Me.LabelTerminen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelTerminen.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioButton2.Location = New System.Drawing.Point(112, 64)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(80, 16)
        Me.RadioButton2.TabIndex = 9
        Me.RadioButton2.Text = "endet nach"
        Me.RadioButton2.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.RadioButton1.Location = New System.Drawing.Point(16, 64)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(80, 16)
        Me.RadioButton1.TabIndex = 8
        Me.RadioButton1.Text = "ohne Ende"
        Me.RadioButton1.Visible = False
        '
        'NumericUpDownWRate
        '
        Me.NumericUpDownWRate.Location = New System.Drawing.Point(376, 24)
        Me.NumericUpDownWRate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownWRate.Name = "NumericUpDownWRate"
        Me.NumericUpDownWRate.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDownWRate.TabIndex = 6
        Me.NumericUpDownWRate.TabStop = False
        Me.NumericUpDownWRate.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownWRate.Visible = False
        '
        'ComboBoxWiederholung
        '
        Me.ComboBoxWiederholung.Items.AddRange(New Object() {"einmaliger Termin", "täglich ", "arbeitstäglich", "wöchentlich", "monatlich", "jährlich"})
        Me.ComboBoxWiederholung.Location = New System.Drawing.Point(16, 24)
        Me.ComboBoxWiederholung.Name = "ComboBoxWiederholung"
        Me.ComboBoxWiederholung.Size = New System.Drawing.Size(160, 21)
        Me.ComboBoxWiederholung.TabIndex = 5
        Me.ComboBoxWiederholung.TabStop = False
        Me.ComboBoxWiederholung.Text = "ComboBoxWiederholung"
        '
        'LabelWAbstand
        '
        Me.LabelWAbstand.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.LabelWAbstand.Location = New System.Drawing.Point(256, 24)
        Me.LabelWAbstand.Name = "LabelWAbstand"
        Me.LabelWAbstand.Size = New System.Drawing.Size(120, 16)
        Me.LabelWAbstand.TabIndex = 4
        Me.LabelWAbstand.Text = "Terminabstand"
        Me.LabelWAbstand.Visible = False
        '
        'ButtonLöschen
        '
        Me.ButtonLöschen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonLöschen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLöschen.Location = New System.Drawing.Point(88, 472)
        Me.ButtonLöschen.Name = "ButtonLöschen"
        Me.ButtonLöschen.Size = New System.Drawing.Size(72, 24)
        Me.ButtonLöschen.TabIndex = 4
        Me.ButtonLöschen.Text = "Löschen"
        '
        'frmTermin
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(584, 507)
        Me.Controls.Add(Me.ButtonLöschen)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ButtonAbbruch)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Group1)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTermin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Termineingabe"
        Me.GroupBox1.ResumeLayout(False)
        Me.Group1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.NumericUpDownEnde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownWRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
