''' <summary>
''' Shows a ready-made order text in a text box, filled in with programm_name and
''' ClassProgramm.version, with blank lines for licences, address and signature. The close button
''' simply closes the form.
''' </summary>
Public Class FrmOrder2
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

#End Region

    Private Sub FrmOrder2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' vbCrLf separates the lines so that the multiline text box shows each field on its own
        ' line.
        TextBoxBestellung.Text = "Bestellung" & vbCrLf & vbCrLf & _
            "Hiermit bestelle ich die Vollversion von" & vbCrLf & _
            programm_name & " Version " & ClassProgramm.version & vbCrLf & vbCrLf & _
            "Anzahl Lizenzen: ______" & vbCrLf & vbCrLf & _
            "Firma: ______________________________" & vbCrLf & _
            "Name, Vorname: ______________________" & vbCrLf & _
            "Straße, Nr.: ________________________" & vbCrLf & _
            "PLZ, Ort: ___________________________" & vbCrLf & _
            "Land: ______________________________" & vbCrLf & _
            "Telefon: ____________________________" & vbCrLf & _
            "E-Mail: _____________________________" & vbCrLf & vbCrLf & _
            "Datum, Unterschrift: _________________"
    End Sub

    Private Sub ButtonSchließen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSchließen.Click
        Me.Close()
    End Sub
End Class
