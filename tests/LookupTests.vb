''' <summary>
''' Opens the lookup window from home and checks its match list, details page, speech and connection
''' use against dictionary rows.
''' </summary>
Public Class LookupTests
    Inherits Ui

    Private Function Open_lookup() As Form1
        Click(Show_home().pic_Dict)
        Return Open(Of Form1)()
    End Function

    Private Shared Function Listed(ByVal lookup As Form1) As List(Of Data.DataRow)
        ' The list is bound to a DataTable, so the shown rows are read from its DataSource.
        Return CType(lookup.lstMatch.DataSource, Data.DataTable).Rows.Cast(Of Data.DataRow).ToList
    End Function

    <Fact>
    Public Sub Typing_lists_prefix_matches_in_id_order_lookup_lists_the_exact_one_and_picking_shows_and_speaks_the_word()
        Dim lookup As Form1 = Open_lookup()
        Dim connections As Integer = Settled_connections()
        lookup.txtLookup.Text = "中"
        Dim rows As List(Of Data.DataRow) = Listed(lookup)
        Assert.True(rows.Count > 10)
        Assert.All(rows, Sub(r) Assert.StartsWith("中", r("Chinese").ToString))
        ' Prefix matches must be ordered by ID, compared as numbers.
        Assert.Equal(rows.OrderBy(Function(r) CLng(r("ID"))), rows)

        ' Pages still loading finish first. Picking a word shows its details, and the word is spoken
        ' once the page has loaded.
        Application.DoEvents()
        ' Noted returns the text espeak-ng was given once selecting 中国 has spoken it.
        Dim spoken As String = Noted("espeak-ng", Sub() lookup.lstMatch.SelectedIndex = rows.FindIndex(Function(r) r("Chinese").ToString = "中国"))
        Dim word As Data.DataRow = Row("中国")
        Dim page As String = lookup.wbDetails.DocumentText
        Assert.Contains("中國", page)
        ' Expected on the page: the traditional form, the stroke count after a non-breaking space,
        ' capitalised tone-marked pinyin, and one list item per semicolon-separated English sense.
        Assert.Contains("&nbsp; " & word("Strokes").ToString & "</font>", page)
        Assert.Contains("Zhōng guó", page)
        Assert.Equal(Split(word("English").ToString, ";").Length, Split(page, "<li>").Length - 1)
        Assert.Equal(word("Pronunciation").ToString, spoken)

        lookup.txtLookup.Text = "中国"
        Click(lookup.btnLookup)
        Assert.Equal({"中国"}, Listed(lookup).Select(Function(r) r("Chinese").ToString))
        Assert.InRange(Open_connections(), 0, connections)
    End Sub

    <Fact>
    Public Sub An_empty_lookup_box_takes_the_exact_branch()
        Dim lookup As Form1 = Open_lookup()
        lookup.txtLookup.Text = "中"
        lookup.txtLookup.Text = ""
        ' Emptying the box after a prefix search must leave the list empty.
        Assert.Empty(Listed(lookup))
    End Sub

End Class
