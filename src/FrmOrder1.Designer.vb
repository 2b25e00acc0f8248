<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOrder1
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

    Friend WithEvents LabelTitel As System.Windows.Forms.Label
    Friend WithEvents LabelText As System.Windows.Forms.Label
    Friend WithEvents ButtonWeiter As System.Windows.Forms.Button
    Friend WithEvents ButtonAbbruch As System.Windows.Forms.Button

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelTitel = New System.Windows.Forms.Label
        Me.LabelText = New System.Windows.Forms.Label
        Me.ButtonWeiter = New System.Windows.Forms.Button
        Me.ButtonAbbruch = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabelTitel
        '
        Me.LabelTitel.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitel.Location = New System.Drawing.Point(24, 16)
        Me.LabelTitel.Name = "LabelTitel"
        Me.LabelTitel.Size = New System.Drawing.Size(392, 32)
        Me.LabelTitel.TabIndex = 0
        Me.LabelTitel.Text = "Vollversion bestellen"
        '
        'LabelText
        '
        Me.LabelText.Location = New System.Drawing.Point(24, 56)
        Me.LabelText.Name = "LabelText"
        Me.LabelText.Size = New System.Drawing.Size(392, 112)
        Me.LabelText.TabIndex = 1
        Me.LabelText.Text = "Mit ""Weiter"" erhalten Sie das Bestellformular. Kopieren oder drucken Sie es, " & _
            "füllen Sie es aus und senden Sie es an den Hersteller." & vbCrLf & vbCrLf & _
            "Nach Eingang der Bestellung erhalten Sie eine Rechnung mit Rechnungsnummer, Key " & _
            "und Codewort. Damit schalten Sie das Programm unter Hilfe - Freischalten zur " & _
            "Vollversion frei." & vbCrLf & vbCrLf & _
            "Mit diesem Fenster wird noch nichts bestellt."
        '
        'ButtonWeiter
        '
        Me.ButtonWeiter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonWeiter.Location = New System.Drawing.Point(264, 184)
        Me.ButtonWeiter.Name = "ButtonWeiter"
        Me.ButtonWeiter.Size = New System.Drawing.Size(72, 24)
        Me.ButtonWeiter.TabIndex = 2
        Me.ButtonWeiter.Text = "Weiter"
        '
        'ButtonAbbruch
        '
        Me.ButtonAbbruch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonAbbruch.Location = New System.Drawing.Point(344, 184)
        Me.ButtonAbbruch.Name = "ButtonAbbruch"
        Me.ButtonAbbruch.Size = New System.Drawing.Size(72, 24)
        Me.ButtonAbbruch.TabIndex = 3
        Me.ButtonAbbruch.Text = "Abbruch"
        '
        'FrmOrder1
        '
        Me.AcceptButton = Me.ButtonWeiter
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ButtonAbbruch
        Me.ClientSize = New System.Drawing.Size(440, 224)
        Me.Controls.Add(Me.ButtonAbbruch)
        Me.Controls.Add(Me.ButtonWeiter)
        Me.Controls.Add(Me.LabelText)
        Me.Controls.Add(Me.LabelTitel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOrder1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bestellen"
        Me.ResumeLayout(False)

    End Sub

End Class
