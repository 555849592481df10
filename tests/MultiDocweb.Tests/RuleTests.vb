Imports System.Linq
Imports MultiDoc_web
Imports MultiDoc_web.TextEncode

''' <summary>
''' The rules the editor's jobs rest on: its stores, text scans, modified mark, cipher and history.
''' </summary>
Public Class RuleTests
    <Fact>
    Public Sub VarStoreAddsReplacesReadsAndDeletes()
        Dim s As New Form1.Var
        ' int() comes before any add, and a second call later empties the store.
        s.int()
        s.var_add("d1", "a.rtf")
        s.var_add("d2", "b.txt")
        ' Adding an existing key replaces its value, so d1 reads "c.rtf"; an unknown key reads ""
        ' rather than Nothing.
        s.var_add("d1", "c.rtf")
        Assert.Equal({"c.rtf", "b.txt", ""}, {s.var_get("d1"), s.var_get("d2"), s.var_get("d3")})
        s.var_delete("d1")
        Assert.Equal({False, True}, {s.var_exists("d1"), s.var_exists("d2")})
        s.int()
        Assert.False(s.var_exists("d2"))
    End Sub

    <Fact>
    Public Sub GetPosFindsEveryMatchIgnoringCaseAndEndsWithAnEmptyEntry()
        Dim f As New Form1
        Try
            ' Matches of "aa" in "xAaa" ignore case and overlap: starts 1 and 2, length 2 each,
            ' then a closing entry of 0 and 0, which is all a search with no match returns.
            Dim found = f.get_pos("aa", "xAaa")
            Assert.Equal({1, 2, 0}, found.Select(Function(p) p.start))
            Assert.Equal({2, 2, 0}, found.Select(Function(p) p.lengh))
            Assert.Equal(0, f.get_pos("zz", "abc").Single().lengh)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub GetinTakesTheTextUpToTheMatchingCloserAndGetCountCounts()
        Dim f As New Form1
        Try
            ' The inner "{c}" is passed over by depth, so the text stops before the "}" that
            ' closes "a{"; with no opener the result is "".
            Assert.Equal("b{c}d", f.getin("a{b{c}d}e}", "a{", "}"))
            Assert.Equal("", f.getin("abc", "x{", "}"))
            Assert.Equal({2, 0}, {f.get_count("{{}", "{"), f.get_count("", "{")})
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PresetLoadMakesOneItemPerRecordOrOneForAWholeFile()
        Dim f As Form1 = Start()
        Try
            ' In the record text each item is name, ◙, content, ♂, and the trailing "junk" makes
            ' no item; the RTF text becomes one item named by its path and holding all of it.
            Run(f, "preset_load", "a◙X♂b◙Y♂junk♂", "p.preset")
            Run(f, "preset_load", "{\rtf1 z}", "/p/z.rtf")
            Assert.Equal({"a", "b", "/p/z.rtf"}, f.Preset1.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Name))
            Dim store = CType(Field(f, "preset"), Form1.Var)
            Assert.Equal({"X", "Y", "{\rtf1 z}"}, {store.var_get("a"), store.var_get("b"), store.var_get("/p/z.rtf")})
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub ModifiedMarkIsOneTrailingStar()
        Dim f As Form1 = Start()
        Try
            Dim tab = f.Bar1.Items(0), plain = tab.Text
            ' Marking twice still leaves a single "*", clearing restores the plain text, and an
            ' unknown name reads as unmodified.
            Run(f, "s_mod", tab.Name, True)
            Run(f, "s_mod", tab.Name, True)
            Assert.Equal(plain & "*", tab.Text)
            Assert.True(CBool(Run(f, "s_ismod", tab.Name)))
            Run(f, "s_mod", tab.Name, False)
            Assert.Equal(plain, tab.Text)
            Assert.False(CBool(Run(f, "s_ismod", tab.Name)))
            Assert.False(CBool(Run(f, "s_ismod", "none")))
        Finally
            Quit(f)
        End Try
    End Sub

    <Fact>
    Public Sub TextEncodeRoundTripsOnlyWithTheSamePassword()
        Dim plain = "{\rtf1\ansi {\b secret} é~}" & vbCrLf
        Dim coded = New EncodeText(plain, "pw").Encode()
        Assert.NotEqual(plain, coded)
        Assert.Equal(plain, New DecodeText(coded, "pw").decode())
        ' A wrong password decodes to other text, and the constructors without a password
        ' round-trip with each other.
        Assert.NotEqual(plain, New DecodeText(coded, "px").decode())
        Assert.Equal(plain, New DecodeText(New EncodeText(plain).Encode()).decode())
    End Sub

    <Fact>
    Public Sub HistoryGivesTheLastPagesThePagesBeforeOneAndDropsTheFirst()
        Dim h As New P_Col_History
        For i = 0 To 4
            h.add(New PreviewItem("t" & i, "l" & i, Nothing))
        Next
        Dim links = Function(x As P_Col_History) Enumerable.Range(0, x.count).Select(Function(i) x(i).Link)
        ' With five pages, GetLast(2) gives three, newest first; From gives the pages before a
        ' link, newest first, and the same collection for an unknown link.
        Assert.Equal({"l4", "l3", "l2"}, links(h.GetLast(2)))
        Assert.Equal({"l1", "l0"}, links(h.From("l2")))
        Assert.Same(h, h.From("elsewhere"))
        ' removeFirst drops the oldest pages: with five, 2 leaves l2 to l4; an index past the end
        ' reads Nothing.
        h.removeFirst(2)
        Assert.Equal({"l2", "l3", "l4"}, links(h))
        h.removeFirst(2)
        Assert.Equal(0, h.count)
        Assert.Null(h(0))
    End Sub
End Class
