<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStart
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Für Windows Form-Designer erforderlich
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelName As System.Windows.Forms.Label
    Friend WithEvents LabelText As System.Windows.Forms.Label
    Friend WithEvents LabelTage As System.Windows.Forms.Label
    Friend WithEvents ButtonBestellen As System.Windows.Forms.Button
    Friend WithEvents ButtonFreischalten As System.Windows.Forms.Button
    Friend WithEvents ButtonWeiter As System.Windows.Forms.Button

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelName = New System.Windows.Forms.Label
        Me.LabelText = New System.Windows.Forms.Label
        Me.LabelTage = New System.Windows.Forms.Label
        Me.ButtonBestellen = New System.Windows.Forms.Button
        Me.ButtonFreischalten = New System.Windows.Forms.Button
        Me.ButtonWeiter = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabelName
        '
        Me.LabelName.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelName.Location = New System.Drawing.Point(24, 16)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(392, 32)
        Me.LabelName.TabIndex = 0
        Me.LabelName.Text = "Programmname"
        '
        'LabelText
        '
        Me.LabelText.Location = New System.Drawing.Point(24, 56)
        Me.LabelText.Name = "LabelText"
        Me.LabelText.Size = New System.Drawing.Size(392, 48)
        Me.LabelText.TabIndex = 1
        Me.LabelText.Text = "Dies ist die Sharewareversion. Sie können das Programm 30 Tage lang testen. " & _
            "Wenn Sie es danach weiter nutzen wollen, bestellen Sie bitte die Vollversion."
        '
        'LabelTage
        '
        Me.LabelTage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTage.Location = New System.Drawing.Point(24, 112)
        Me.LabelTage.Name = "LabelTage"
        Me.LabelTage.Size = New System.Drawing.Size(392, 32)
        Me.LabelTage.TabIndex = 2
        Me.LabelTage.Text = "Testzeitraum"
        '
        'ButtonBestellen
        '
        Me.ButtonBestellen.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.ButtonBestellen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonBestellen.Location = New System.Drawing.Point(24, 160)
        Me.ButtonBestellen.Name = "ButtonBestellen"
        Me.ButtonBestellen.Size = New System.Drawing.Size(128, 24)
        Me.ButtonBestellen.TabIndex = 3
        Me.ButtonBestellen.Text = "Vollversion bestellen"
        '
        'ButtonFreischalten
        '
        Me.ButtonFreischalten.DialogResult = System.Windows.Forms.DialogResult.No
        Me.ButtonFreischalten.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonFreischalten.Location = New System.Drawing.Point(156, 160)
        Me.ButtonFreischalten.Name = "ButtonFreischalten"
        Me.ButtonFreischalten.Size = New System.Drawing.Size(128, 24)
        Me.ButtonFreischalten.TabIndex = 4
        Me.ButtonFreischalten.Text = "Freischalten"
        '
        'ButtonWeiter
        '
        Me.ButtonWeiter.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonWeiter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonWeiter.Location = New System.Drawing.Point(288, 160)
        Me.ButtonWeiter.Name = "ButtonWeiter"
        Me.ButtonWeiter.Size = New System.Drawing.Size(128, 24)
        Me.ButtonWeiter.TabIndex = 5
        Me.ButtonWeiter.Text = "Weiter"
        '
        'FrmStart
        '
        Me.AcceptButton = Me.ButtonWeiter
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ButtonWeiter
        Me.ClientSize = New System.Drawing.Size(440, 200)
        Me.Controls.Add(Me.ButtonWeiter)
        Me.Controls.Add(Me.ButtonFreischalten)
        Me.Controls.Add(Me.ButtonBestellen)
        Me.Controls.Add(Me.LabelTage)
        Me.Controls.Add(Me.LabelText)
        Me.Controls.Add(Me.LabelName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmStart"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sharewareversion"
        Me.ResumeLayout(False)

    End Sub

End Class
