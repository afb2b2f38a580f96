''' <summary>
''' Drives Form1 through its own controls over a small folder tree made for each test.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' A new form and a new temp root are built for every test, and Dispose removes both, so no
    ''' scan results or files carry over between tests.
    ''' </summary>
    Private ReadOnly form As New PathAnalyzer.Form1
    Private ReadOnly root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' The longest single segment of root, split on the separator. A scanned file reports this in
    ''' column 2 when its folder adds no longer segment, so the tests compare against it rather than
    ''' against a fixed number.
    ''' </summary>
    Private ReadOnly rootLongest As Integer = root.Split(Path.DirectorySeparatorChar).Max(Function(p) p.Length)

    Public Sub New()
        Directory.CreateDirectory(root)
        ' Showing the form creates its handle, which BeginInvoke and the raised control events
        ' below need.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        ' The recursive delete removes every file and subfolder that MakeFile created.
        Directory.Delete(root, True)
    End Sub

    Private Function Ctl(Of T As Control)(ByVal name As String) As T
        ' Searching all children also finds controls inside containers; indexing 0 throws if no
        ' control has that name.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Private Sub MakeFile(ByVal relativePath As String)
        Dim full As String = Path.Combine(root, relativePath)
        ' This creates any missing parent folders, and it does nothing for folders that already
        ' exist.
        Directory.CreateDirectory(Path.GetDirectoryName(full))
        File.WriteAllText(full, "x")
    End Sub

    Private Function Scan(ByVal folder As String) As ListView
        Ctl(Of TextBox)("TextBox1").Text = folder
        Ctl(Of Button)("Button2").PerformClick()
        Return Ctl(Of ListView)("ListView1")
    End Function

    Private Function Cells(ByVal list As ListView, ByVal column As Integer) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(column).Text).ToArray
    End Function

    Private Function StripTexts(ByVal name As String) As String()
        Return Ctl(Of StatusStrip)(name).Items.Cast(Of ToolStripItem).Select(Function(i) i.Text.Trim).ToArray
    End Function

    Private Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        ' Calls the control's protected On* method by reflection so its event fires without real
        ' mouse input.
        target.GetType.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

    <Fact>
    Public Sub WindowOpensWithDefaults()
        Assert.Equal("64", Ctl(Of TextBox)("TextBox3").Text)
        Assert.Equal("64", Ctl(Of TextBox)("TextBox4").Text)
        Assert.Equal("Beta 1", Ctl(Of Label)("Label5").Text)
    End Sub

    <Fact>
    Public Sub ScanListsLengthsAndTotals()
        Dim longFolder As New String("f"c, 40)
        MakeFile("a.txt")
        MakeFile(Path.Combine("s", "bcd.txt"))
        MakeFile(Path.Combine(longFolder, "s", "efgh.txt"))
        ' The scan's own DoEvents handles this Refresh click while the scan runs.
        form.BeginInvoke(New MethodInvoker(Sub() Ctl(Of Button)("Button2").PerformClick()))

        Dim list As ListView = Scan(root)

        Assert.Equal(3, list.Items.Count)
        Dim rows = list.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text)
        ' For a.txt the row holds the name, its length 5, rootLongest, a full path length of root
        ' plus 1 for the separator plus 5, and the folder.
        Assert.Equal({"a.txt", "5", rootLongest.ToString, (root.Length + 6).ToString, root}, rows("a.txt").SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        Assert.Equal(rootLongest.ToString, rows("bcd.txt").SubItems(2).Text)
        Assert.Equal("40", rows("efgh.txt").SubItems(2).Text)
        Assert.Equal(Path.Combine(root, longFolder, "s"), rows("efgh.txt").SubItems(4).Text)
        ' The three counted folders are s, the 40-character folder and its s; root itself is not
        ' counted, so 3 files plus 3 folders gives 6 items.
        Assert.Equal({"Total files: 3", "Total folders: 3", "Total items: 6"}, StripTexts("StatusStrip1").Take(3))
    End Sub

    <Fact>
    Public Sub HighlightRulesAreCountedAndFilterRows()
        MakeFile("ok.txt")
        MakeFile("a#.txt")
        MakeFile("name-longer-than-ten.txt")
        ' Only this file's folder path has a segment longer than rootLongest, so only in.txt
        ' breaks the path rule. Among the file names, only the long one exceeds 10 characters, and
        ' only a#.txt contains #.
        MakeFile(Path.Combine(New String("f"c, rootLongest + 1), "in.txt"))
        Ctl(Of TextBox)("TextBox2").Text = "#"
        Ctl(Of TextBox)("TextBox3").Text = "10"
        Ctl(Of TextBox)("TextBox4").Text = rootLongest.ToString

        Assert.Equal(4, Scan(root).Items.Count)
        Assert.Equal({"Files with invalid characters: 1", "Files over 10 characters: 1", "Paths over " & rootLongest & " characters: 1"}, StripTexts("StatusStrip2").Take(3))

        Ctl(Of CheckBox)("CheckBox1").Checked = True
        ' With CheckBox1 set, only rows that break a rule remain; the names are sorted here
        ' because the row order is not asserted.
        Assert.Equal({"a#.txt", "in.txt", "name-longer-than-ten.txt"}, Cells(Scan(root), 0).OrderBy(Function(n) n, StringComparer.Ordinal))
    End Sub

    <Fact>
    Public Sub EmptyPathLeavesNoRowsAndNoTotals()
        MakeFile("a.txt")
        Assert.Equal(1, Scan(root).Items.Count)

        Assert.Equal(0, Scan("").Items.Count)
        Assert.Empty(StripTexts("StatusStrip1"))
    End Sub

    <Fact>
    Public Sub ColumnClickSortsNumbersUpThenDown()
        MakeFile("a.txt")
        MakeFile("abcdefgh.txt")
        MakeFile("abcd.txt")
        Dim list As ListView = Scan(root)

        Raise(list, "OnColumnClick", New ColumnClickEventArgs(1))
        ' Numeric comparison puts 8 before 12, where text comparison would put "12" first.
        Assert.Equal({"5", "8", "12"}, Cells(list, 1))
        Raise(list, "OnColumnClick", New ColumnClickEventArgs(1))
        Assert.Equal({"12", "8", "5"}, Cells(list, 1))
    End Sub

    <Fact>
    Public Sub DoubleClickShowsFileThroughExplorer()
        MakeFile("a.txt")
        Dim list As ListView = Scan(root)
        list.FocusedItem = list.Items(0)

        Raise(list, "OnDoubleClick", EventArgs.Empty)
    End Sub
End Class
