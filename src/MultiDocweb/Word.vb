Public Structure Stype
    Dim txt As Boolean
End Structure
Public Class Word

    Dim txt As String = ""

    Private Sub Word_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim i As Integer
        Dim Z() As Integer
        Dim x As ListViewItem
        Dim W As String
        Dim S() As String
        Dim C() As String

        txt = frm1.RichTextBox1.Text
        ' Setting Maximum to the length first keeps P1.Value = i within range.
        P1.Maximum = Len(txt)
        ReDim Z(255)
        For i = 1 To Len(txt)
            ' Z has slots 0 to 255, indexed by each character's Asc code; a double-byte code is
            ' outside them and not counted.
            Dim a As Integer = Asc(Mid(txt, i, 1))
            If a >= 0 And a <= 255 Then Z(a) = Z(a) + 1

            P1.Value = i
            P1.PerformLayout()
        Next i

        ListView1.Items.Clear()

        For i = 0 To 255
            W = Chr(i)
            x = New ListViewItem(i & "(" & W & ")")
            x.SubItems.Add(Z(i))
            ListView1.Items.Add(x)
        Next i
        S = Split(Replace(txt, vbLf, Chr(32)), Chr(32))
        C = Split(txt, vbLf)


        Dim word As Integer ' world count
        Dim line As Integer ' line count
        Dim Av_w As Integer ' word for line
        Dim Av_c_l As Integer ' char for line 
        Dim Av_c_w As Integer ' char by world
        ' Words are the runs between spaces or line breaks, lines the parts between line breaks,
        ' so "a b c" gives 3 words on 1 line, and an empty text no word.
        line = UBound(C) + 1
        word = Array.FindAll(S, Function(p) p <> "").Length

        ' This guard keeps the divisions below from dividing by zero.
        If word = 0 Or line = 0 Then
            Timer1.Enabled = False
            Label1.Text = "no text or no line. No info." & vbCrLf & _
                        "line: " & line & vbCrLf & _
                        "Word: " & word & vbCrLf & _
                        "Char: " & Len(txt)

        Else
            ' The Double quotient is rounded into an Integer, so 5 words over 2 lines shows 2.
            Av_w = word / line
            Av_c_l = Len(txt) / line
            Av_c_w = Len(txt) / word
            Label1.Text = "Word Count:  " & word & vbCrLf & _
                        "Line Count:  " & line & vbCrLf & _
                        "Char Count:  " & Len(txt) & vbCrLf & _
                        "Averenge :" & vbCrLf & _
                        "    Word/Line:   " & Av_w & vbCrLf & _
                        "    Char/Line:   " & Av_c_l & vbCrLf & _
                        "    Char/Word:   " & Av_c_w

            ' Disabling the timer makes the count run once.
            Timer1.Enabled = False
        End If
    End Sub
End Class
