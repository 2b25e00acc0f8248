Partial Class FrmErinnerung
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    'Form überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonLöschen As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FrmErinnerung))
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.ButtonLöschen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(24, 24)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(224, 173)
        Me.ListBox1.TabIndex = 0
        '
        'ButtonOk
        '
        Me.ButtonOk.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonOk.Location = New System.Drawing.Point(168, 208)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(80, 24)
        Me.ButtonOk.TabIndex = 1
        Me.ButtonOk.Text = "Schließen"
        '
        'ButtonLöschen
        '
        Me.ButtonLöschen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ButtonLöschen.Location = New System.Drawing.Point(24, 208)
        Me.ButtonLöschen.Name = "ButtonLöschen"
        Me.ButtonLöschen.Size = New System.Drawing.Size(80, 24)
        Me.ButtonLöschen.TabIndex = 2
        Me.ButtonLöschen.Text = "Löschen"
        '
        'FrmErinnerung
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(274, 247)
        Me.Controls.Add(Me.ButtonLöschen)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmErinnerung"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Erinnerung"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
