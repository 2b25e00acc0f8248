Public Class FrmNotizen

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub FrmNotizen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBoxNotiz.Text = notiz
        TextBoxNotiz.ReadOnly = False

    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        ' Only non-empty text sorts above an empty string, so a pending note is added on Ok.
        If TextBoxNeu.Text > "" Then
            TextBoxNotiz.Text = Today & ", " & TimeOfDay & vbNewLine & TextBoxNeu.Text & vbNewLine & vbNewLine & TextBoxNotiz.Text
        End If
        notiz = TextBoxNotiz.Text
        ' Only the stored copy is trimmed, to its first 28000 characters, since new notes go on
        ' top; 30000 characters lose the oldest 2000.
        If Len(notiz) > 28000 Then
            notiz = Strings.Left(notiz, 28000)
        End If
        Me.Close()

        notizen_an = False

    End Sub

    Private Sub ButtonNeu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNeu.Click
        ' Unlike Ok, this adds a dated header even for an empty note.
        TextBoxNotiz.Text = Today & ", " & TimeOfDay & vbNewLine & TextBoxNeu.Text & vbNewLine & vbNewLine & TextBoxNotiz.Text
        TextBoxNeu.Text = ""
    End Sub

    Private Sub TextBoxNeu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxNeu.TextChanged
    End Sub


    Private Sub MenuItemNotizenLöschen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBoxNotiz.Text = ""
    End Sub


End Class
