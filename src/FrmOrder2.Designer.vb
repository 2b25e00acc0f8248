<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOrder2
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxBestellung As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSchließen As System.Windows.Forms.Button

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxBestellung = New System.Windows.Forms.TextBox
        Me.ButtonSchließen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bestellformular (kopieren oder abschreiben, ausfüllen und senden)"
        '
        'TextBoxBestellung
        '
        Me.TextBoxBestellung.Location = New System.Drawing.Point(16, 40)
        Me.TextBoxBestellung.Multiline = True
        Me.TextBoxBestellung.Name = "TextBoxBestellung"
        Me.TextBoxBestellung.ReadOnly = True
        Me.TextBoxBestellung.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxBestellung.Size = New System.Drawing.Size(400, 288)
        Me.TextBoxBestellung.TabIndex = 2
        Me.TextBoxBestellung.Text = ""
        '
        'ButtonSchließen
        '
        Me.ButtonSchließen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonSchließen.Location = New System.Drawing.Point(176, 344)
        Me.ButtonSchließen.Name = "ButtonSchließen"
        Me.ButtonSchließen.Size = New System.Drawing.Size(80, 24)
        Me.ButtonSchließen.TabIndex = 1
        Me.ButtonSchließen.Text = "Schließen"
        '
        'FrmOrder2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ButtonSchließen
        Me.ClientSize = New System.Drawing.Size(432, 384)
        Me.Controls.Add(Me.ButtonSchließen)
        Me.Controls.Add(Me.TextBoxBestellung)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOrder2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bestellformular"
        Me.ResumeLayout(False)

    End Sub

End Class
