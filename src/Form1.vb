' Scans a chosen folder and all its subfolders, listing each file in ListView1 with its name
' length, the longest single folder name on its path, its full path length and its folder, and
' coloring values that break the limits typed into TextBox2 to TextBox4. Browse picks a folder and
' clicks Refresh, which calls FillListView with SearchRoot True. That call resets the counters,
' reads the limits, recurses into each subfolder with SearchRoot False, and at the end writes the
' totals into the two status strips. The counters and the previous-folder marker are Static locals
' of FillListView, so every recursive call shares them and only the root call resets them. Column
' clicks sort the list, and a double-click opens Explorer on the file path kept in each item's
' Tag.
Imports System.IO

Public Class Form1
#Region " Variables "
    'Setting defaults
    Private MaxFileLength As Integer = 64
    Private MaxFolderLength As Integer = 64
    ''' <summary>
    ''' Names are upper-cased before they are compared with this set, so letters in it match only in
    ''' upper case; the scan rebuilds the set upper-cased from TextBox2.
    ''' </summary>
    Private InvalidChars() As Char = {Chr(0)}
    ''' <summary>
    ''' When True, the scan adds only files that fail at least one check, while the counts and
    ''' totals still include every file.
    ''' </summary>
    Private OnlyShowInvalidItems As Boolean = False
    ''' <summary>
    ''' Index of the column sorted last; -1 matches no column, so the first click on any header
    ''' sorts ascending.
    ''' </summary>
    Private sortColumn As Integer = -1

#End Region

#Region " Buttons "
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FolderBrowserDialog1.ShowNewFolderButton = False
        FolderBrowserDialog1.Description = "Select the folder path to analyze: "
        ' The dialog opens at the current path. Its result is not checked, so after Cancel
        ' SelectedPath keeps this value and the comparison below starts no scan.
        FolderBrowserDialog1.SelectedPath = TextBox1.Text
        FolderBrowserDialog1.ShowDialog()
        ' The comparison ignores case, so picking the same folder with different casing does not
        ' rescan.
        If TextBox1.Text.ToUpper <> FolderBrowserDialog1.SelectedPath.ToUpper Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
            ' Sends the scan through the Refresh handler, so it follows the same path as a manual
            ' Refresh.
            Button2.PerformClick()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' True marks the root call, which resets the counters, reads the options and writes the
        ' totals.
        FillListView(TextBox1.Text, True)
    End Sub
#End Region

#Region " Fill ListView "
#Region " Fill ListView Old"
    'Old one
    Private Sub FillListView_Old(ByVal FolderPath As String)
        ' Single-level variant: it lists only the files directly in FolderPath, keeps its counters
        ' as ordinary locals, and uses 260 for a blank limit box instead of 255 and 259.
        Dim DirInfo As DirectoryInfo = Nothing
        Dim Files As System.IO.FileInfo()
        Dim _file As FileInfo
        Dim item As ListViewItem = Nothing
        Dim subitem As ListViewItem.ListViewSubItem = Nothing
        Dim ToolStrip As ToolStripLabel = Nothing
        Dim InvalidFileCount As Integer = 0
        Dim EnclosingFolderInvalidCount As Integer = 0
        Dim LongItemCount As Integer = 0
        Dim LongPathCount As Integer = 0

        Try
            ListView1.Clear()
            StatusStrip1.Items.Clear()

            ' Checks TextBox1 rather than FolderPath, and an empty box stops before any columns
            ' are added.
            If TextBox1.Text.Trim = "" Then
                TextBox1.Enabled = True
                TextBox1.Focus()
                Beep()
                Exit Sub
            End If

            ' Upper-casing both the set and each name makes letter matches case-insensitive. An
            ' empty TextBox2 gives an empty array, for which IndexOfAny returns -1, so nothing is
            ' flagged.
            InvalidChars = TextBox2.Text.ToUpper.ToCharArray
            If TextBox3.Text.Trim <> "" Then
                MaxFileLength = StringToNumber(TextBox3.Text)
            Else : MaxFileLength = 260
            End If
            If TextBox4.Text.Trim <> "" Then
                MaxFolderLength = StringToNumber(TextBox4.Text)
            Else : MaxFolderLength = 260
            End If

            ListView1.View = View.Details
            ListView1.FullRowSelect = True

            DirInfo = New DirectoryInfo(FolderPath)

            If DirInfo.Exists Then
                ListView1.Columns.Add("File Name", 175)
                ListView1.Columns.Add("File Name Length", 100)
                ListView1.Columns.Add("Total Path Length", 100)
                ListView1.Columns.Add("In Folder", 350)
                Files = DirInfo.GetFiles
                For Each _file In Files
                    item = New ListViewItem(_file.Name)
                    ' Needed so each subitem's own ForeColor shows instead of the row's style.
                    item.UseItemStyleForSubItems = False

                    'Highlight invalid file name items
                    If _file.Name.ToUpper.IndexOfAny(InvalidChars) >= 0 Then
                        InvalidFileCount += 1
                        item.ForeColor = Color.Orange
                    End If

                    'File name length
                    subitem = New ListViewItem.ListViewSubItem
                    subitem.Text = _file.Name.Length.ToString
                    If _file.Name.Length > MaxFileLength Then
                        LongItemCount += 1
                        subitem.ForeColor = Color.Red
                    Else
                        subitem.ForeColor = Color.Green
                    End If
                    item.SubItems.Add(subitem)

                    'Full name length
                    subitem = New ListViewItem.ListViewSubItem
                    subitem.Text = _file.FullName.Length.ToString
                    ' Here the whole path is measured against the folder limit, unlike
                    ' FillListView, which measures the longest single folder name.
                    If _file.FullName.Length > MaxFolderLength Then
                        LongPathCount += 1
                        subitem.ForeColor = Color.OrangeRed
                    Else
                        subitem.ForeColor = Color.Green
                    End If
                    item.SubItems.Add(subitem)

                    'Enclosing folder name
                    subitem = New ListViewItem.ListViewSubItem
                    subitem.Text = _file.DirectoryName
                    If _file.DirectoryName.ToUpper.IndexOfAny(InvalidChars) >= 0 Then
                        EnclosingFolderInvalidCount += 1
                        subitem.ForeColor = Color.DarkRed
                    End If
                    item.SubItems.Add(subitem)

                    ListView1.Items.Add(item)

                Next _file

                ToolStrip = New ToolStripLabel
                ToolStrip.Text = "   Total files found: " & ListView1.Items.Count.ToString
                StatusStrip1.Items.Add(ToolStrip)
                ToolStrip = New ToolStripLabel
                ToolStrip.ForeColor = Color.Orange
                ToolStrip.Text = "  Files with invalid characters: " & InvalidFileCount.ToString
                StatusStrip1.Items.Add(ToolStrip)
                ToolStrip = New ToolStripLabel
                ToolStrip.ForeColor = Color.Red
                ToolStrip.Text = "  Files over " & MaxFileLength.ToString & " characters: " & LongItemCount.ToString
                StatusStrip1.Items.Add(ToolStrip)
                ToolStrip = New ToolStripLabel
                ToolStrip.ForeColor = Color.OrangeRed
                ToolStrip.Text = "  Paths over " & MaxFolderLength.ToString & " characters: " & LongPathCount.ToString
                StatusStrip1.Items.Add(ToolStrip)
                ToolStrip = New ToolStripLabel
                ToolStrip.ForeColor = Color.DarkRed
                ToolStrip.Text = "  Folders with invalid characters: " & EnclosingFolderInvalidCount.ToString
                StatusStrip1.Items.Add(ToolStrip)
                ToolStrip.Dispose()
            End If
        Catch ex As Exception
            MsgBox("Exception error, " & ex.Message & Chr(13) & Chr(10) & ex.StackTrace, MsgBoxStyle.Critical)

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Walks the tree depth-first: each call lists its own files, then calls itself once per
    ''' subfolder with SearchRoot False. Only the root call prepares the view, resets state and
    ''' reports totals.
    ''' </summary>
    Private Sub FillListView(ByVal FolderPath As String, ByVal SearchRoot As Boolean)
        Dim DirInfo As DirectoryInfo = Nothing
        Dim _file As FileInfo
        Dim item As ListViewItem = Nothing
        Dim subitem As ListViewItem.ListViewSubItem = Nothing
        Dim ToolStrip As ToolStripLabel = Nothing

        Dim ReportItem As Boolean
        ' Path of the folder whose files were listed last. It is set before recursing, so a first
        ' subfolder finds its own parent here.
        Static PrevFolder As String
        Static InvalidFileCount As Integer
        Static LongFileCount As Integer
        Static EnclosingFolderInvalidCount As Integer
        Static LongDirCount As Integer
        Static TotalFiles As Integer
        Static TotalFileSize As Long
        Static TotalFolders As Integer
        ' Longest single folder name on the current folder's path, not counting the drive root;
        ' every file in that folder is checked against it.
        Static MaxSubFolderLength As Integer
        Try
            If SearchRoot = True Then
                Me.Cursor = Cursors.WaitCursor
                ' Refresh and Browse (and Enter, which clicks Refresh) are off until this scan ends.
                ' Otherwise the DoEvents calls below would let them start a second scan inside it.
                Button1.Enabled = False
                Button2.Enabled = False
                ListView1.Clear()
                StatusStrip1.Items.Clear()
                StatusStrip2.Items.Clear()
                ' Lets the cleared list and wait cursor paint before the scan starts.
                My.Application.DoEvents()

                InvalidFileCount = 0
                LongFileCount = 0
                TotalFileSize = 0
                TotalFiles = 0
                TotalFolders = 0
                EnclosingFolderInvalidCount = 0
                PrevFolder = ""
                MaxSubFolderLength = 0
                LongDirCount = 0

                ListView1.View = View.Details
                ListView1.FullRowSelect = True

                ' Columns are added before the empty-path check, so an empty path still leaves the
                ' header row showing.
                ListView1.Columns.Add("File Name", 175)
                ListView1.Columns.Add("File Name Length", 100)
                ListView1.Columns.Add("Longest Folder Length", 120)
                ListView1.Columns.Add("Total Path Length", 100)
                ListView1.Columns.Add("In Folder", 350)

                If TextBox1.Text.Trim = "" Then
                    TextBox1.Enabled = True
                    TextBox1.Focus()
                    My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Exclamation)
                    ' Exit Sub still runs the Finally block, which restores the cursor and buttons.
                    Exit Sub
                End If

                ' Only the root call reads the options; nested calls use the field values set
                ' here.
                InvalidChars = TextBox2.Text.ToUpper.ToCharArray
                If TextBox3.Text.Trim <> "" Then
                    ' A non-numeric entry becomes 0 through StringToNumber, and with a limit of 0
                    ' every file name counts as too long.
                    MaxFileLength = StringToNumber(TextBox3.Text)
                Else : MaxFileLength = 255
                End If
                If TextBox4.Text.Trim <> "" Then
                    MaxFolderLength = StringToNumber(TextBox4.Text)
                Else : MaxFolderLength = 259
                End If

            End If

            ' Every call, root or nested, pairs this with the EndUpdate in Finally.
            ListView1.BeginUpdate()
            DirInfo = New DirectoryInfo(FolderPath)

            If DirInfo.Exists Then

                ' Example for a scan of C:\Data. PrevFolder starts empty, so C:\Data recomputes
                ' and gets 4. Its first child C:\Data\LongName has PrevFolder as its parent and
                ' only compares 8 with 4, giving 8. A later sibling C:\Data\B finds PrevFolder set
                ' to an earlier folder, so it recomputes from its path and gets 4 again.
                If DirInfo.FullName.ToUpper = DirInfo.Root.FullName.ToUpper Then
                    'Exclude the root folder - the length of elements should be shorter than the root path length after all...
                    MaxSubFolderLength = 0
                ElseIf DirInfo.Parent.FullName.ToUpper <> PrevFolder.ToUpper Then 'Checks for different folder level to reset the length
                    'Recalculate the longest folder name length along the whole path
                    MaxSubFolderLength = CInt(GetLongestPathElement(DirInfo))
                Else
                    'When the current folder length is longer, use the current folder's name length
                    If DirInfo.Name.Length > MaxSubFolderLength Then MaxSubFolderLength = DirInfo.Name.Length
                End If

                ' GetFiles returns only this folder's files; subfolders are handled by the loop
                ' further down, after all the files.
                For Each _file In DirInfo.GetFiles
                    ReportItem = False
                    item = New ListViewItem(_file.Name)
                    item.UseItemStyleForSubItems = False

                    'Highlight invalid file name items
                    If _file.Name.ToUpper.IndexOfAny(InvalidChars) >= 0 Then
                        ReportItem = True
                        InvalidFileCount += 1
                        item.ForeColor = Color.Orange
                    End If

                    'File name length
                    subitem = New ListViewItem.ListViewSubItem
                    subitem.Text = _file.Name.Length.ToString
                    If _file.Name.Length > MaxFileLength Then
                        ReportItem = True
                        LongFileCount += 1
                        subitem.ForeColor = Color.Red
                    Else
                        subitem.ForeColor = Color.Green
                    End If
                    item.SubItems.Add(subitem)

                    'Maximum sub folder length
                    subitem = New ListViewItem.ListViewSubItem
                    subitem.Text = MaxSubFolderLength.ToString
                    ' The folder limit applies to the longest single name on the path. The whole
                    ' path length is shown in the next column but never colored.
                    If MaxSubFolderLength > MaxFolderLength Then
                        ReportItem = True
                        LongDirCount += 1
                        subitem.ForeColor = Color.OrangeRed
                    Else
                        subitem.ForeColor = Color.Green
                    End If
                    item.SubItems.Add(subitem)

                    'Full name length
                    subitem = New ListViewItem.ListViewSubItem
                    subitem.Text = _file.FullName.Length.ToString
                    item.SubItems.Add(subitem)

                    'Enclosing folder name
                    subitem = New ListViewItem.ListViewSubItem
                    subitem.Text = _file.DirectoryName
                    If _file.DirectoryName.ToUpper.IndexOfAny(InvalidChars) >= 0 Then
                        ReportItem = True
                        ' Counted once per file, so a flagged folder holding three files adds
                        ' three.
                        EnclosingFolderInvalidCount += 1
                        subitem.ForeColor = Color.DarkRed
                    End If
                    item.SubItems.Add(subitem)

                    ' The double-click handler passes this full path to Explorer.
                    item.Tag = _file.FullName

                    'Collect data and build report at the same time
                    TotalFiles += 1
                    TotalFileSize += _file.Length

                    'Add invalid items or all the items
                    If OnlyShowInvalidItems = False Or ReportItem = True Then
                        ListView1.Items.Add(item)
                    End If

                Next _file
                PrevFolder = DirInfo.FullName

                For Each DIR As DirectoryInfo In DirInfo.GetDirectories
                    ' A nested call catches and shows its own errors, such as a folder that cannot
                    ' be read. This loop then goes on with the next subfolder, and the counts
                    ' gathered so far are kept.
                    FillListView(DIR.FullName, False)
                    ' Processes pending window messages between subfolders so the form keeps
                    ' repainting during long scans.
                    My.Application.DoEvents()
                    ' Counts every subfolder visited at any depth, but not the scanned folder
                    ' itself.
                    TotalFolders += 1
                Next DIR
            End If

            If SearchRoot = True Then
                ToolStrip = New ToolStripLabel
                ToolStrip.Text = "   Total files: " & TotalFiles.ToString
                StatusStrip1.Items.Add(ToolStrip)
                ToolStrip = New ToolStripLabel
                ToolStrip.Text = "   Total folders: " & TotalFolders.ToString
                StatusStrip1.Items.Add(ToolStrip)
                ToolStrip = New ToolStripLabel
                ToolStrip.Text = "   Total items: " & (TotalFiles + TotalFolders).ToString
                StatusStrip1.Items.Add(ToolStrip)
                ToolStrip = New ToolStripLabel
                ' Bytes are divided by 1024 three times for GB and twice for MB; for example
                ' 1,610,612,736 bytes is 1.5 GB and 1536 MB.
                ToolStrip.Text = "   Total size: " & Format(TotalFileSize / 1024 / 1024 / 1024, "##.##") & "GB (" & Format(TotalFileSize / 1024 / 1024, "##.##") & "MB)"
                StatusStrip1.Items.Add(ToolStrip)

                ToolStrip = New ToolStripLabel
                ToolStrip.ForeColor = Color.Orange
                ToolStrip.Text = "   Files with invalid characters: " & InvalidFileCount.ToString
                StatusStrip2.Items.Add(ToolStrip)
                ToolStrip = New ToolStripLabel
                ToolStrip.ForeColor = Color.Red
                ToolStrip.Text = "   Files over " & MaxFileLength.ToString & " characters: " & LongFileCount.ToString
                StatusStrip2.Items.Add(ToolStrip)
                ToolStrip = New ToolStripLabel
                ToolStrip.ForeColor = Color.OrangeRed
                ' LongDirCount counts files, not folders, whose longest folder name exceeded the
                ' limit.
                ToolStrip.Text = "   Paths over " & MaxFolderLength.ToString & " characters: " & LongDirCount.ToString
                StatusStrip2.Items.Add(ToolStrip)
                ToolStrip = New ToolStripLabel
                ToolStrip.ForeColor = Color.DarkRed
                ToolStrip.Text = "   Folders with invalid characters: " & EnclosingFolderInvalidCount.ToString
                StatusStrip2.Items.Add(ToolStrip)


                My.Application.DoEvents()
            End If

        Catch ex As Exception
            ' In a nested call this shows the error and returns to the parent's loop instead of
            ' ending the whole scan.
            MsgBox("Exception error, " & ex.Message, MsgBoxStyle.Critical)
        Finally
            If SearchRoot = True Then
                Me.Cursor = Cursors.Default
                Button1.Enabled = True
                Button2.Enabled = True
            End If
            ListView1.EndUpdate()
        End Try

    End Sub
#End Region

#Region " Form Load "
    ''' <summary>
    ''' Fills the option boxes from the field defaults, so unless the user edits them the first scan
    ''' uses 64 for both limits and Chr(0) as the only invalid character.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title
        Label1.Text = "&Folder path:"

        TextBox1.MaxLength = 260
        TextBox1.Text = ""
        TextBox1.ReadOnly = False

        Button1.Text = "&Browse..."
        Button2.Text = "&Refresh"

        GroupBox1.Text = "Options:"
        Me.AcceptButton = Button2

        TextBox2.MaxLength = 100
        TextBox2.Text = New String(InvalidChars)
        Label2.Text = "Highlight items if the file or folder names contain any of these characters:"

        ' Three characters allow limits up to 999 to be typed.
        TextBox3.MaxLength = 3
        TextBox3.Text = MaxFileLength.ToString
        Label3.Text = "Highlight items if the file name exceeds this length:"

        TextBox4.MaxLength = 3
        TextBox4.Text = MaxFolderLength.ToString
        Label4.Text = "Highlight items if any folder in the path exceeds this length:"

        CheckBox1.Text = "Show only items that are highlighted."

        Label5.ForeColor = Color.Red
        Label5.Text = "Beta " & (My.Application.Info.Version.Revision - 1000).ToString

        ListView1.Clear()

        StatusStrip1.Items.Clear()
        StatusStrip1.SizingGrip = True

        StatusStrip2.Items.Clear()
        StatusStrip2.SizingGrip = False

        Me.Size = Me.Size
    End Sub
#End Region

    ''' <summary>
    ''' Climbs from Folder toward the drive root, keeping the longest Name it sees, and never
    ''' compares the root itself. For C:\Users\Documents it compares 9 and 5 and returns 9. Passing
    ''' a root leaves Parent without a value, which lands in the Catch, and then the function
    ''' returns 0.
    ''' </summary>
    Private Function GetLongestPathElement(ByVal Folder As DirectoryInfo) As Int64
        Dim CurrentLongestLength As Long = 0
        Try
            CurrentLongestLength = Folder.Name.Length

            Do Until Folder.Parent.FullName.ToUpper = Folder.Root.FullName.ToUpper
                Folder = Folder.Parent
                If Folder.Name.Length > CurrentLongestLength Then CurrentLongestLength = Folder.Name.Length
            Loop
            Return CurrentLongestLength

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Returns the integer value of the text, or 0 when Convert.ToInt32 throws, for example on
    ''' "abc".
    ''' </summary>
    Private Function StringToNumber(ByVal InputString As String) As Integer
        Try
            StringToNumber = Convert.ToInt32(InputString)
            Exit Function
        Catch ex As Exception
            StringToNumber = 0
        End Try
    End Function

    ''' <summary>
    ''' Clicking the same column again toggles between ascending and descending, while a different
    ''' column starts ascending. The comparer receives the clicked column and the resulting order.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' Determine whether the column is the same as the last column clicked.

        If e.Column <> sortColumn Then
            ' Set the sort column to the new column.
            sortColumn = e.Column
            ' Set the sort order to ascending by default.
            ListView1.Sorting = SortOrder.Ascending
        Else
            ' Determine what the last sort order was and change it.
            If ListView1.Sorting = SortOrder.Ascending Then
                ListView1.Sorting = SortOrder.Descending
            Else
                ListView1.Sorting = SortOrder.Ascending
            End If
        End If
        ListView1.Sort()
        ListView1.ListViewItemSorter = New ListViewItemComparer(e.Column, ListView1.Sorting)
    End Sub

#Region " Double Click "
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' The Tag holds the full file path set during the scan; the /select, switch opens the
        ' enclosing folder in Explorer with that file selected.
        Process.Start("Explorer.exe", "/select," & ListView1.FocusedItem.Tag.ToString)
    End Sub
#End Region

#Region " Handle options "
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Only stores the choice, so the list changes at the next Refresh.
        OnlyShowInvalidItems = CheckBox1.Checked
    End Sub
#End Region


End Class
