''' <summary>
''' Shows a message with Ok, Ja and Nein buttons; each button closes the form, and Ja or Nein first
''' overwrites TextBoxEingabe with "ja" or "nein", so that box holds the answer after closing.
''' </summary>
Public Class FrmMsg

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    Private Sub FrmMsg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        ' Leaves whatever was typed in TextBoxEingabe as the result.
        Me.Close()
    End Sub


    Private Sub ButtonJa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonJa.Click
        TextBoxEingabe.Text = "ja"
        Me.Close()
    End Sub

    Private Sub ButtonNein_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNein.Click
        TextBoxEingabe.Text = "nein"
        Me.Close()
    End Sub

    Private Sub FrmMsg_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' This runs on every activation, so typing goes straight to the input box.
        TextBoxEingabe.Focus()
    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint
    End Sub
End Class
