Partial Public Class frmTree
    Inherits System.Windows.Forms.Form

    ' Clipboard view: groupBy is the Clipboard column the view is grouped and sorted on
    ' ("clipDate", "clipValue" or "clipType"); sortASC is 1 for ascending and -1 for descending.
    Public groupBy As String = "clipDate"
    Public sortASC As Integer = 1
    ' The last text or image (hash) seen on the system clipboard, so content that stays there is
    ' stored once; the same text copied again after an image is a new clip.
    Dim lastClipText As String = ""
    Dim lastClipImage As String = ""

    ''' <summary>
    ''' The group a clip falls in under groupBy: its day, its first letter or its type.
    ''' </summary>
    Private Function clipGroup(tDate As String, tValue As String, tType As String) As String
        If groupBy = "clipValue" Then
            clipGroup = UCase(Strings.Left(tValue, 1))
        ElseIf groupBy = "clipType" Then
            clipGroup = tType
        Else
            clipGroup = Strings.Left(tDate, 10)
        End If
    End Function

    ' Group nodes are named "D" & group, so the tool tip code (getNodeType = "D") skips them; they
    ' carry no Tag.
    Private Sub loadGroup()
        Try
            Dim tCmd As ADODB.Command = newCommand("SELECT clipDate, clipValue, clipType FROM Clipboard ORDER BY clipID")
            Dim tRst As ADODB.Recordset = tCmd.Execute
            Do Until tRst.EOF
                Dim tGroup As String = clipGroup(Format(CDate(tRst.Fields("clipDate").Value), "yyyy-MM-dd HH:mm:ss"), CStr(tRst.Fields("clipValue").Value), CStr(tRst.Fields("clipType").Value))
                If trvMain.Nodes.Find("D" & tGroup, False).Count = 0 Then
                    trvMain.Nodes.Add("D" & tGroup, tGroup, 0, 0)
                End If
                tRst.MoveNext()
            Loop
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ' Clip nodes are named by clipID (mnuSave and the clipboard find read the Name as the id). Tag:
    ' 0 clipID, 1 clipName, 2 clipType ("Text"/"Bitmap"), 3 clipValue (text or image path), 4 clipDate.
    Private Sub loadItems()
        Try
            Dim tCmd As ADODB.Command = newCommand("SELECT clipID, clipName, clipDate, clipValue, clipType FROM Clipboard ORDER BY clipID")
            Dim tRst As ADODB.Recordset = tCmd.Execute
            Do Until tRst.EOF
                Dim myStringArray(4) As String
                myStringArray(0) = CStr(tRst.Fields("clipID").Value)
                myStringArray(1) = CStr(tRst.Fields("clipName").Value)
                myStringArray(2) = CStr(tRst.Fields("clipType").Value)
                myStringArray(3) = CStr(tRst.Fields("clipValue").Value)
                myStringArray(4) = Format(CDate(tRst.Fields("clipDate").Value), "yyyy-MM-dd HH:mm:ss")
                Dim newNode As New TreeNode(myStringArray(1), 1, 1)
                newNode.Name = myStringArray(0)
                newNode.Tag = myStringArray
                trvMain.Nodes("D" & clipGroup(myStringArray(4), myStringArray(3), myStringArray(2))).Nodes.Add(newNode)
                tRst.MoveNext()
            Loop
            ' The sort handlers attach no sorter, and a TreeView that was sorted once inserts later
            ' nodes by text; sorting once here gives the chosen order.
            ' Sorted is cleared after, or the main tree, loaded on leaving the view, comes back in
            ' text order instead of its own.
            Dim tSorter As New clipNodeSorter
            tSorter.groupBy = groupBy
            tSorter.sortASC = sortASC
            trvMain.TreeViewNodeSorter = tSorter
            trvMain.TreeViewNodeSorter = Nothing
            trvMain.Sorted = False
            trvMain.ExpandAll()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Stores a new text or image from the system clipboard in table Clipboard.
    ''' </summary>
    Private Sub timerClipboard_Tick(sender As Object, e As EventArgs) Handles timerClipboard.Tick
        Try
            ' The timer runs from InitializeComponent; nothing is stored before frmTree_Load has
            ' opened the log and the database.
            If formLoad Or errLogFile Is Nothing Then Exit Sub
            ' donotProcess marks what the program has just put on the clipboard itself (say, a
            ' clip handed to Save to Main List): the next tick takes it as seen, does not store
            ' it, and clears the mark.
            Dim tOwnWrite As Boolean = donotProcess
            donotProcess = False
            If Clipboard.ContainsText Then
                Dim tText As String = Clipboard.GetText
                If tText = lastClipText Then Exit Sub
                lastClipText = tText
                lastClipImage = ""
                If Not tOwnWrite Then saveClip(tText, "Text", Nothing)
            ElseIf Clipboard.ContainsImage Then
                Dim tImage As Image = Clipboard.GetImage
                ' Mono gives Nothing for any image on the X clipboard, even one this program set.
                If tImage Is Nothing Then Exit Sub
                Dim ms As New IO.MemoryStream
                tImage.Save(ms, Imaging.ImageFormat.Bmp)
                Dim tHash As String = Convert.ToBase64String(Security.Cryptography.MD5.Create.ComputeHash(ms.ToArray))
                If tHash = lastClipImage Then Exit Sub
                lastClipImage = tHash
                lastClipText = ""
                If Not tOwnWrite Then saveClip("", "Bitmap", tImage)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one clip row; an image goes to Documents\easyInfo\Images\clipID.png (the name
    ''' numberofClips deletes with the row) and its path is the clipValue.
    ''' </summary>
    Private Sub saveClip(tValue As String, tType As String, tImage As Image)
        Try
            Dim tNow As Date = Now
            Dim tName As String = Strings.Left(Replace(Replace(tValue, vbCr, " "), vbLf, " "), 50)
            If tType = "Bitmap" Then tName = "Image " & Format(tNow, "yyyy-MM-dd HH:mm:ss")
            Dim tCmd As ADODB.Command = newCommand("INSERT INTO Clipboard (clipName, clipDate, clipValue, clipType) VALUES (?, ?, ?, ?)")
            tCmd.Parameters.Append(tCmd.CreateParameter("clipName", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, tName))
            tCmd.Parameters.Append(tCmd.CreateParameter("clipDate", ADODB.DataTypeEnum.adDate, ADODB.ParameterDirectionEnum.adParamInput, 0, tNow))
            tCmd.Parameters.Append(tCmd.CreateParameter("clipValue", ADODB.DataTypeEnum.adLongVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(tValue) + 1, tValue))
            tCmd.Parameters.Append(tCmd.CreateParameter("clipType", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 10, tType))
            tCmd.Execute()

            If tType = "Bitmap" Then
                ' The file name needs the new clipID, so the row is written first and its value after.
                Dim iCmd As ADODB.Command = newCommand("SELECT TOP 1 clipID FROM Clipboard ORDER BY clipID DESC")
                Dim tRst As ADODB.Recordset = iCmd.Execute
                Dim tID As Integer = CInt(tRst.Fields("clipID").Value)
                ' Path.Combine, not "\": GDI+ does not map backslashes outside Windows.
                tValue = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "easyInfo", "Images", tID & ".png")
                tImage.Save(tValue, Imaging.ImageFormat.Png)
                Dim uCmd As ADODB.Command = newCommand("UPDATE Clipboard SET clipValue = ? WHERE clipID = ?")
                uCmd.Parameters.Append(uCmd.CreateParameter("clipValue", ADODB.DataTypeEnum.adLongVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(tValue) + 1, tValue))
                uCmd.Parameters.Append(uCmd.CreateParameter("clipID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, tID))
                uCmd.Execute()
            End If

            If mnuClipboard.Checked Then loadClipboard()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Orders the clipboard view: group nodes by their text, clip nodes by the groupBy column
    ''' ignoring case as the database does (then by clipID), both in the direction of sortASC.
    ''' </summary>
    Public Class clipNodeSorter
        Implements IComparer

        Public groupBy As String
        Public sortASC As Integer = 1

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim tx As TreeNode = TryCast(x, TreeNode)
            Dim ty As TreeNode = TryCast(y, TreeNode)
            Dim result As Integer
            If tx.Tag Is Nothing Or ty.Tag Is Nothing Then
                result = String.CompareOrdinal(tx.Text, ty.Text)
            Else
                result = String.Compare(sortKey(tx), sortKey(ty), StringComparison.OrdinalIgnoreCase)
                If result = 0 Then result = CInt(tx.Tag(0)).CompareTo(CInt(ty.Tag(0)))
            End If
            Return Math.Sign(result) * sortASC
        End Function

        Private Function sortKey(tNode As TreeNode) As String
            Select Case groupBy
                Case "clipDate" : Return tNode.Tag(4)
                Case "clipValue" : Return tNode.Tag(3)
                Case "clipType" : Return tNode.Tag(2)
            End Select
            Return ""
        End Function
    End Class
End Class
