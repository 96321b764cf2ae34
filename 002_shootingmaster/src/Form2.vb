''' <summary>
''' Edits configSM.ini in a form. On load, each line of the file fills the text box at the same
''' position in Felder(). Saving rewrites the file with one CRLF-ended line per box, then calls
''' Form1.laden() so the settings take effect at once.
''' </summary>
Public Class Form2

    ' The seven lines of configSM.ini in their order: number, lines shown, after-shot count,
    ' direct print 0/1, pre-display, post-display, line width.
    Private Function Felder() As TextBox()
        Return {Nummer, Linien, Nachschuss, Direktdruck, Voranzeige, Nachanzeige, Linienbreite}
    End Function

    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Zeilen() As String = System.IO.File.ReadAllLines("configSM.ini")
        Dim Feld() As TextBox = Felder()
        ' Math.Min stops a short file, or one with extra lines, from indexing past either array.
        For i = 0 To Math.Min(Zeilen.Length, Feld.Length) - 1
            Feld(i).Text = Zeilen(i)
        Next
    End Sub

    Private Sub Speichern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Speichern.Click
        Dim objWriter As System.IO.StreamWriter = System.IO.File.CreateText("configSM.ini")
        objWriter.NewLine = vbCrLf
        For Each Feld As TextBox In Felder()
            objWriter.WriteLine(Feld.Text)
        Next
        objWriter.Close()
        Form1.laden()
    End Sub
End Class
