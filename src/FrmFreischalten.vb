Partial Public Class FrmFreischalten
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the form through the designer-generated InitializeComponent; the controls used by the
    ''' handlers below exist only after this call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Fills the header labels with the program name and version, including the version whose first
    ''' digit the code-word error message refers to.
    ''' </summary>
    Private Sub FrmFreischalten_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = programm_name
        Label2.Text = "Version " & ClassProgramm.version
    End Sub

    ''' <summary>
    ''' Checks the invoice number, key and code word, and only when all of them pass writes the
    ''' activation file and switches the main form to the full version. The expected key is (number
    ''' × 10) Xor (9265000 + zahl1), because arithmetic binds tighter than Xor in VB. If the number
    ''' is not positive, s is not recomputed here.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        s1 = TextBox1.Text
        s2 = TextBox2.Text
        s3 = UCase(TextBox3.Text)

        'Berechnung der Freischaltdaten:

        If Val(s1) > 0 Then s = Val(s1) * 10 Xor 9265000 + zahl1

        ' Computes a checksum over the upper-cased code word: each character is added twice, and
        ' the second addition is followed by Xor with twice the character's position. An empty
        ' code word leaves 0, so the check compares 21 with wort.
        i1 = 0
        For t = 1 To Len(s3)
            i1 = i1 + Asc(Mid(s3, t, 1))
            i1 = (i1 + Asc(Mid(s3, t, 1))) Xor t * 2
        Next

        ' The checks run in order and stop at the first failure, so the key is compared only after
        ' both inputs have at least seven characters and a nonzero value.
        If Len(s1) < 7 Or Val(s1) = 0 Then
            sf.MSG("Hinweis", "Die Eingabe der Nummer ist zu kurz!", ClassSFTools.MyMessageBox.Ok)
        ElseIf Len(s2) < 7 Or Val(s2) = 0 Then
            sf.MSG("Hinweis", "Die Eingabe des Keys ist zu kurz!", ClassSFTools.MyMessageBox.Ok)
        ElseIf Val(s) <> Val(s2) Then
            sf.MSG("Hinweis", "Die Eingabe der Nummer oder des Keys stimmt nicht! Geben Sie zuerst die Rechnungsnummer und in das zweite Feld den Key ein!", ClassSFTools.MyMessageBox.Ok)
        ElseIf (i1 + 21) <> wort Then
            i2 = i1 + 21
            sf.MSG("Hinweis", "Die Eingabe des Codeworts stimmt nicht! Sehen Sie auf der Rechnung nach, ob das Codewort auch für diese Version (erste Ziffer) gültig ist!" & vbCrLf & "Jedes Programm hat ein eigenes Codewort, welches auf der Rechnung rechts neben dem Programmnamen steht.", ClassSFTools.MyMessageBox.Ok)
        Else
            ' Overwrites sf.ein in the program folder with eleven records in a fixed order:
            ' marker, version, number, key, code word, computer name, four placeholders and
            ' today's date. File number 1 must not already be open.
            FileOpen(1, pathProgramm & "\sf.ein", OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
            WriteLine(1, "SYDENOR-Termin")
            WriteLine(1, ClassProgramm.version)
            WriteLine(1, s1)
            reg_nummer = Val(s1)
            WriteLine(1, s2)
            WriteLine(1, s3)
            WriteLine(1, SystemInformation.ComputerName)
            WriteLine(1, "reserve")
            WriteLine(1, "reserve")
            WriteLine(1, "reserve")

            WriteLine(1, "reserve")
            WriteLine(1, Today())
            FileClose(1)
            sf.MSG("Hinweis", "Die Eingabe war o.k., Sie sind nun im Besitz der Vollversion!", ClassSFTools.MyMessageBox.Ok)
            vollversion = True
            formmain.MenuItemBestellen.Visible = False
            formmain.MenuItemFreischalten.Visible = False
            parameter_speichern()
            ' Close does not end this handler, so the lines below still run and give all twelve
            ' main tabs their month names.
            Me.Close()
            formmain.TabPage1.Text = "Januar"
            formmain.TabPage2.Text = "Februar"
            formmain.TabPage3.Text = "März"
            formmain.TabPage4.Text = "April"
            formmain.TabPage5.Text = "Mai"
            formmain.TabPage6.Text = "Juni"
            formmain.TabPage7.Text = "Juli"
            formmain.TabPage8.Text = "August"
            formmain.TabPage9.Text = "September"
            formmain.TabPage10.Text = "Oktober"
            formmain.TabPage11.Text = "November"
            formmain.TabPage12.Text = "Dezember"
        End If
    End Sub

    Private Sub ButtonAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAbbruch.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
