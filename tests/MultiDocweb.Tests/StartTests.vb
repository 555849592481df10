Imports MultiDoc_web

Public Class StartTests
    <Fact>
    Public Sub StartsWithABlankDocumentTabAndTheToolPanel()
        ' Quit sits in the Finally block, so it runs even when an assertion fails and a failing
        ' check never leaves the window open for the tests that follow.
        Dim f As Form1 = Start()
        Try
            Assert.Same(f, frm1)
            Assert.Equal(1, f.Bar1.Items.Count)
            Dim tab As ToolStripButton = CType(f.Bar1.Items(0), ToolStripButton)
            Assert.True(tab.Checked)
            ' curent holds the Name of the active tab's button.
            Assert.Equal(tab.Name, f.curent)
            Assert.Equal("", f.RichTextBox1.Text)
            Assert.False(f.SplitContainer2.Panel1Collapsed)
            Assert.NotEqual(0, f.TabControl1.TabPages.Count)
        Finally
            Quit(f)
        End Try
    End Sub
End Class
