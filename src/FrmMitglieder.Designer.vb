<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMitglieder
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
    Friend WithEvents ListBoxMitglieder As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents ButtonNeu As System.Windows.Forms.Button
    Friend WithEvents ButtonUmbenennen As System.Windows.Forms.Button
    Friend WithEvents ButtonLöschen As System.Windows.Forms.Button
    Friend WithEvents ButtonOk As System.Windows.Forms.Button

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.ListBoxMitglieder = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBoxName = New System.Windows.Forms.TextBox
        Me.ButtonNeu = New System.Windows.Forms.Button
        Me.ButtonUmbenennen = New System.Windows.Forms.Button
        Me.ButtonLöschen = New System.Windows.Forms.Button
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mitarbeiter"
        '
        'ListBoxMitglieder
        '
        Me.ListBoxMitglieder.Location = New System.Drawing.Point(16, 40)
        Me.ListBoxMitglieder.Name = "ListBoxMitglieder"
        Me.ListBoxMitglieder.Size = New System.Drawing.Size(200, 238)
        Me.ListBoxMitglieder.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(232, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Name"
        '
        'TextBoxName
        '
        Me.TextBoxName.Location = New System.Drawing.Point(232, 64)
        Me.TextBoxName.MaxLength = 50
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(160, 20)
        Me.TextBoxName.TabIndex = 3
        Me.TextBoxName.Text = ""
        '
        'ButtonUmbenennen
        '
        Me.ButtonUmbenennen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonUmbenennen.Location = New System.Drawing.Point(232, 96)
        Me.ButtonUmbenennen.Name = "ButtonUmbenennen"
        Me.ButtonUmbenennen.Size = New System.Drawing.Size(160, 24)
        Me.ButtonUmbenennen.TabIndex = 4
        Me.ButtonUmbenennen.Text = "Umbenennen"
        '
        'ButtonNeu
        '
        Me.ButtonNeu.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonNeu.Location = New System.Drawing.Point(232, 144)
        Me.ButtonNeu.Name = "ButtonNeu"
        Me.ButtonNeu.Size = New System.Drawing.Size(160, 24)
        Me.ButtonNeu.TabIndex = 5
        Me.ButtonNeu.Text = "Neuer Mitarbeiter"
        '
        'ButtonLöschen
        '
        Me.ButtonLöschen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonLöschen.Location = New System.Drawing.Point(232, 176)
        Me.ButtonLöschen.Name = "ButtonLöschen"
        Me.ButtonLöschen.Size = New System.Drawing.Size(160, 24)
        Me.ButtonLöschen.TabIndex = 6
        Me.ButtonLöschen.Text = "Mitarbeiter löschen"
        '
        'ButtonOk
        '
        Me.ButtonOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonOk.Location = New System.Drawing.Point(176, 296)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(64, 24)
        Me.ButtonOk.TabIndex = 7
        Me.ButtonOk.Text = "Fertig"
        '
        'FrmMitglieder
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.ButtonOk
        Me.ClientSize = New System.Drawing.Size(408, 333)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ButtonLöschen)
        Me.Controls.Add(Me.ButtonUmbenennen)
        Me.Controls.Add(Me.ButtonNeu)
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListBoxMitglieder)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmMitglieder"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mitarbeiterverwaltung"
        Me.ResumeLayout(False)

    End Sub

End Class
