Imports System.Reflection
Imports braleLix
Imports braleLix.Tests.GroupNoteTests

''' <summary>
''' The Clipboard view (Tools > Clipboard): texts copied to the system clipboard are stored by
''' timerClipboard and listed, sorted, found and trimmed as a user meets them.
''' </summary>
<Collection("Program")>
Public Class ClipboardTests

    ''' <summary>Copies the text to the system clipboard and lets timerClipboard store it.</summary>
    Private Shared Sub Copy(text As String)
        ' Waits 800 ms so timerClipboard can take the text in before the caller checks the
        ' Clipboard table or the view; every test that counts stored clips depends on this pause.
        Run(Sub() Clipboard.SetText(text))
        Settle(800)
    End Sub

    ''' <summary>
    ''' Mono cannot read an image back from the X clipboard (Clipboard.GetImage gives Nothing), so
    ''' the image is stored through the routine timerClipboard hands a clipboard image to.
    ''' </summary>
    Private Shared Function CopyImage(width As Integer, height As Integer) As Integer
        Run(Sub()
                Using bmp As New Bitmap(width, height)
                    ' saveClip is a private instance method of frmTree, so it is reached by
                    ' reflection and invoked on the main form f with an empty value, the type
                    ' "Bitmap" and the image. The Using disposes the bitmap as soon as saveClip
                    ' returns.
                    GetType(frmTree).GetMethod("saveClip", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {"", "Bitmap", bmp})
                End Using
            End Sub)
        ' The newest Bitmap row is taken as the clip just stored. Its ID also names the image
        ' file, for example 57.png for clipID 57.
        Return CInt(Q("SELECT MAX(clipID) FROM Clipboard WHERE clipType = 'Bitmap'"))
    End Function

    Private Shared Sub OpenView()
        ' mnuClipboard.Checked tells whether the view is open, so OpenView and ExitView each click
        ' only when needed, and calling either one twice changes nothing.
        Run(Sub() If Not f.mnuClipboard.Checked Then f.mnuClipboard.PerformClick())
    End Sub

    Private Shared Sub ExitView()
        Run(Sub() If f.mnuClipboard.Checked Then f.mnuExitClipboard.PerformClick())
    End Sub

    ''' <summary>The clip nodes of the view in the order shown (group by group).</summary>
    Private Shared Function Shown() As List(Of TreeNode)
        ' In the view, the top-level nodes are groups. Flattening their children gives the clips
        ' in display order, and the sort test compares indexes in this list.
        Return Run(Function() f.trvMain.Nodes.Cast(Of TreeNode).SelectMany(Function(g) g.Nodes.Cast(Of TreeNode)).ToList())
    End Function

    Private Shared Function ClipNode(value As String) As TreeNode
        ' Tag(3) holds a clip's stored value: the text, or for an image the path of its png. First
        ' throws when no shown clip matches.
        Return Shown().First(Function(n) CStr(n.Tag(3)) = value)
    End Function

    <Fact>
    Public Sub CopiedTextsAndAnImageAreListedInTheClipboardView()
        ' The unique suffixes keep these values apart from clips stored by earlier tests, so the
        ' count below sees only this test's text.
        Dim first As String = Unique("first clip ")
        Dim second As String = Unique("second clip" & vbCrLf & "line two ")
        Copy(first)
        Dim imageID As Integer = CopyImage(23, 11)
        OpenView()
        Try
            Assert.True(Run(Function() f.mnuClipBoardOptions.Visible))
            Copy(second)   ' copied while the view is open: it shows up at once
            Copy(second)   ' the same text again is not stored twice
            ' Single quotes are doubled for the Jet literal. After two copies of the same text,
            ' exactly one row must exist.
            Assert.Equal(1, CInt(Q("SELECT COUNT(*) FROM Clipboard WHERE clipValue = '" & second.Replace("'", "''") & "'")))

            Dim textNode As TreeNode = ClipNode(first)
            ' Tag(2) holds the clip type, which is "Text" for a copied string.
            Assert.Equal({first, "Text"}, {textNode.Text, CStr(textNode.Tag(2))})
            ' Each CR and each LF becomes a space, so "second clip" & vbCrLf & "line two x" is
            ' shown as "second clip  line two x", with two spaces.
            Assert.Equal(second.Replace(vbCr, " ").Replace(vbLf, " "), ClipNode(second).Text)

            ' An image clip is kept as <clipID>.png under MyDocuments\easyInfo\Images, and its
            ' node's Name is the clip ID.
            Dim png As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "easyInfo", "Images", imageID & ".png")
            Dim imageNode As TreeNode = ClipNode(png)
            Assert.Equal(imageID.ToString(), imageNode.Name)
            Assert.Equal("Bitmap", CStr(imageNode.Tag(2)))
            Using img As Image = Image.FromFile(png)
                Assert.Equal(New Size(23, 11), img.Size)
            End Using
        Finally
            ' Leaving the view in Finally means an assertion failure does not leave the next test
            ' of the shared collection in the Clipboard view.
            ExitView()
        End Try
    End Sub

    <Fact>
    Public Sub SortByDateValueAndTypeEachTurnTheOrderOnASecondClick()
        Dim u As String = Unique("")
        ' Under ordinal comparison "kB" would come first ('B' is 66, 'a' is 97), so passing
        ' requires a case-insensitive value order. The older clip is also the later one by value,
        ' so the date check and the value check expect opposite orders.
        Dim older As String = "kB " & u, newer As String = "ka " & u   ' by value: "ka" before "kB"
        Copy(older)
        Copy(newer)
        Dim imageID As Integer = CopyImage(5, 5)
        OpenView()
        Try
            ' FindIndex gives -1 for a clip that is not shown.
            Dim pos = Function(name As String) Shown().FindIndex(Function(n) CStr(n.Tag(3)) = name)
            ' The direction is read again after each click. Running the loop twice lets each menu
            ' be checked in both directions, because a second click on the same sort turns the
            ' order.
            Dim ascending = Function() Run(Function() f.sortASC) = 1
            For i As Integer = 1 To 2
                Run(Sub() f.mnuSortByDate.PerformClick())
                Assert.Equal(ascending(), pos(older) < pos(newer))
                Run(Sub() f.mnuSortByValue.PerformClick())
                ' Group names are "D" followed by the grouping key: K here for the value sort,
                ' where "ka" is grouped under its uppercased first letter, and Text or Bitmap for
                ' the type sort.
                Assert.Equal("DK", ClipNode(newer).Parent.Name)
                Assert.Equal(ascending(), pos(newer) < pos(older))
                Run(Sub() f.mnuSortByType.PerformClick())
                Dim groups As String() = Run(Function() f.trvMain.Nodes.Cast(Of TreeNode).Select(Function(g) g.Name).ToArray())
                ' The image node is found by its Name (the clip ID), because its Tag(3) is a file
                ' path.
                Assert.Equal({"DText", "DText", "DBitmap"}, {ClipNode(older).Parent.Name, ClipNode(newer).Parent.Name, Run(Function() f.trvMain.Nodes.Find(imageID.ToString(), True)(0).Parent.Name)})
                ' In ascending type order DBitmap comes before DText, and descending reverses the
                ' two.
                Assert.Equal(If(ascending(), {"DBitmap", "DText"}, {"DText", "DBitmap"}), groups)
            Next
        Finally
            ExitView()
        End Try
    End Sub

    <Fact>
    Public Sub FindSelectsTheClipAndViewShowsIt()
        Dim text As String = Unique("find me ")
        Copy(text)
        Copy(Unique("something else "))
        OpenView()
        Try
            ' The clip ID is read before the search so the selection made by the search can be
            ' compared with it.
            Dim id As String = CStr(Q("SELECT clipID FROM Clipboard WHERE clipValue = '" & text & "'"))
            Run(Sub()
                    f.mnaFindClipboardItem.ShowDropDown()
                    f.txtFindClipboard.Focus()
                    ' Dropping the first two characters searches with a part of the text, so a
                    ' match inside a value is found.
                    f.txtFindClipboard.Text = text.Substring(2)
                    Raise(f.txtFindClipboard.TextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                End Sub)
            Dim found As Object() = Run(Function() f.cmbClipboardResults.Items.Cast(Of Object).ToArray())
            ' The results list holds the matching clip followed by two command entries.
            Assert.Equal({text, "View Items Found", "Clear Results"}, found.Select(Function(o) o.ToString()).ToArray())
            Run(Sub()
                    ' Picking result 0 selects that clip in trvMain and shows its text in rtbText.
                    f.cmbClipboardResults.SelectedIndex = 0
                    f.mnaFindClipboardItem.HideDropDown()
                End Sub)
            Assert.Equal(id, Run(Function() f.trvMain.SelectedNode.Name))
            Assert.Equal(text, Run(Function() f.rtbText.Text))

            Post(Sub() f.mnuViewerView.PerformClick())
            Dim viewer = CType(WaitForm("frmClipViewer"), frmClipViewer)
            Assert.Equal(text, Run(Function() viewer.txtValue.Text))
            Run(Sub() viewer.Close())
            Done()
        Finally
            ExitView()
        End Try
    End Sub

    <Fact>
    Public Sub WhatTheProgramPutsOnTheClipboardItselfIsNotStored()
        Dim own As String = Unique("own write "), copied As String = Unique("user copy ")
        Run(Sub()
                modDatabase.donotProcess = True   ' as the program marks its own clipboard write
                Clipboard.SetText(own)
            End Sub)
        ' This waits directly instead of calling Copy, because Copy would set the clipboard again
        ' without the flag.
        Settle(800)
        Copy(copied)
        ' The own write is stored 0 times and the user copy once. The later copy being stored
        ' shows that timerClipboard was still taking clips in.
        Assert.Equal({0, 1}, {CInt(Q("SELECT COUNT(*) FROM Clipboard WHERE clipValue = '" & own & "'")), CInt(Q("SELECT COUNT(*) FROM Clipboard WHERE clipValue = '" & copied & "'"))})
    End Sub

    <Fact>
    Public Sub ExitClipboardGoesBackToTheTreeAndKeepsTheSort()
        ' By text, the "aa" folder would come before the "zz" folder. The expected order keeps the
        ' folders' own order: first, then second.
        Dim parent As Integer = AddGroup("Dir0", Unique("exit"))
        Dim first As Integer = AddGroup("Dir" & parent, Unique("zz"))
        Dim second As Integer = AddGroup("Dir" & parent, Unique("aa"))
        Q("UPDATE Dirs SET customSort = 1 WHERE dirID = " & second)
        OpenView()
        Run(Sub() f.mnuSortByType.PerformClick())
        ' 1 for ascending and 0 otherwise, which is the value expected in iniSortDirection.
        Dim direction As Integer = If(Run(Function() f.sortASC) = 1, 1, 0)
        Run(Sub() f.mnuExitClipboard.PerformClick())

        Assert.False(Run(Function() f.mnuClipboard.Checked))
        Assert.False(Run(Function() f.mnuClipBoardOptions.Visible))
        Assert.Equal("Dir0", Run(Function() f.trvMain.Nodes(0).Name))
        ' The folders in their own order, not in the text order of the view's sorting.
        Assert.Equal({"Dir" & first, "Dir" & second}, Run(Function() Node("Dir" & parent).Nodes.Cast(Of TreeNode).Select(Function(n) n.Name).ToArray()))
        ' The type sort clicked above is stored as iniSortParameter 2, and Jet's & joins the two
        ' fields.
        Assert.Equal("2|" & direction, CStr(Q("SELECT iniSortParameter & '|' & iniSortDirection FROM Options")))
    End Sub

    <Fact>
    Public Sub ClosingTheProgramKeepsOnlyTheNewestMaxClipItemsClipsWithTheirImages()
        Dim images As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "easyInfo", "Images")
        ' Three clips in age order: this image, a second image and a text. With a limit of 2, only
        ' the two newest remain. Any older clips from earlier tests go as well, so the whole
        ' table's count is 2.
        Dim dropped As Integer = CopyImage(4, 4)
        ' The oldest clip kept is an image: its file stays with it.
        Dim keptImage As Integer = CopyImage(4, 4)
        Dim keptText As String = Unique("kept ")
        Copy(keptText)
        Assert.True(File.Exists(Path.Combine(images, dropped & ".png")))
        ' The limit is restored in the same Run as the close, so later tests see the original
        ' value.
        Dim saved As Integer = Run(Function() modDatabase.maxClipItems)
        Run(Sub()
                modDatabase.maxClipItems = 2
                ' What closing the main window runs; the connection and the log it closes are
                ' opened again, as frmTree_Load opens them, for the tests after this one.
                Raise(f, "OnFormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
                modDatabase.dbInit()
                modDatabase.errLogFile = New StreamWriter(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "easyInfo", "errLogFile.txt"), True)
                modDatabase.maxClipItems = saved
            End Sub)

        Assert.Equal(2, CInt(Q("SELECT COUNT(*) FROM Clipboard")))
        Assert.Equal(keptImage, CInt(Q("SELECT MIN(clipID) FROM Clipboard")))
        Assert.Equal(keptText, CStr(Q("SELECT clipValue FROM Clipboard WHERE clipID > " & keptImage)))
        Assert.False(File.Exists(Path.Combine(images, dropped & ".png")))
        Assert.True(File.Exists(Path.Combine(images, keptImage & ".png")))
    End Sub
End Class
