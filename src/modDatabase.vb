' Shared state and database helpers for a tree of folders and items kept in a Jet database,
' reached through one ADO connection. dbInit must open myConn first, and errLogFile must be open
' before any helper runs, because every catch block writes to it. Most helpers put their SQL in
' the shared myCmd and replace the shared myRst, so a recordset from one call is gone once another
' helper runs. getHotKey loads the options row and registers two hotkeys; the second one types or
' pastes the selected tree item into whichever window was in front. Tree nodes are named with a
' kind letter, and their number starts at the fourth character; their Tag arrays follow the
' getFilTag and getDirTag layouts.
Option Explicit On
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Net.Mail
Imports ADODB
Imports System.ComponentModel
Imports ADODB.CursorTypeEnum
Imports ADODB.LockTypeEnum
Imports System.Runtime.InteropServices
Imports System.Threading

Module modDatabase
    ''' <summary>
    ''' The values are the stored Fils.itemType numbers (hk2_Press treats 5 and 6 as groups), so
    ''' they must not be renumbered.
    ''' </summary>
    Enum itemTypes
        root = -2
        folder = -1
        basic = 0
        website = 1
        image = 2
        file = 3
        note = 4
        email = 7

    End Enum

    ''' <summary>
    ''' Kinds of edit a form is carrying out; inputAction holds the current one, and
    ''' resetIdentifiers sets it back to addItem.
    ''' </summary>
    Enum tAction
        applyItem = 0
        addItem = 1
        editItem = 2
        removeItem = 3
        addGroup = 4
        editGroup = 5
        removeGroup = 6
        addClipNew = 7
        addClipEdit = 8
        addClip = 9
        restore = 10
    End Enum

    ''' <summary>
    ''' Records where a drag started; draggedFrom holds the value.
    ''' </summary>
    Enum tDragSource
        None = 0
        ClipboardImage = 1
        ClipboardText = 2
        Tree = 3
        Bin = 4
        Button = 5
        CaptureViewer = 6
    End Enum

    ''' <summary>
    ''' fileName has no explicit value and so follows screenCapture as 2.
    ''' </summary>
    Enum tMessages
        license = 0
        screenCapture = 1
        fileName
    End Enum
    ''' <summary>
    ''' getHotKey casts the stored tTreeSort integer to this enum; a null column becomes Name.
    ''' </summary>
    Public Enum TreeSort
        Name = 0
        Type = 1
        Custom = 2
    End Enum
    Public inputAction As tAction = tAction.addItem
    ''' <summary>
    ''' Filled by getHotKey from the first three Options columns.
    ''' </summary>
    Public thotKey1 As String, thotKey2 As String, tPaste As Boolean
    Public WithEvents hk1 As shortCut
    Public WithEvents hk2 As shortCut
    Public maxClipItems As Integer
    Public tShowToolTip As Boolean
    ''' <summary>
    ''' The single connection that every helper and newCommand use; dbInit opens it.
    ''' </summary>
    Public myConn As New ADODB.Connection
    ''' <summary>
    ''' Shared text command; helpers overwrite its CommandText before each Execute.
    ''' </summary>
    Public myCmd As New ADODB.Command
    ''' <summary>
    ''' Replaced by each helper's Execute, so its rows are only valid until the next helper call.
    ''' </summary>
    Public myRst As New ADODB.Recordset
    Public myRst1 As New ADODB.Recordset
    Public rootName As String
    Public Const CtrlMask As Byte = 8
    Public mouseX As Integer, mouseY As Integer
    Public currUses As Integer
    ''' <summary>
    ''' lastDirID and lastFilID are set by getCounters to the highest existing id plus one.
    ''' </summary>
    Public lastDirID As Integer, lastFilID As Integer, subGroupID As Integer
    Public donotProcess As Boolean
    Public tSelectedImage As Integer, tImageDir As String
    Public errLogFile As StreamWriter
    Public currentWindowHandle As Integer
    Public tMessagetype As tMessages, tTreeSort As TreeSort
    Public tItemTypes As itemTypes, draggedFrom As tDragSource
    Public selectedGrpIndex As String, selectedItemIndex As String
    Public itemName As String, itemValue As String
    Public appFont As Font
    Public tTreeToolTip As String = "frmTree"
    'Declare a variable to hold the Group Name and Category fields for the frmFavorite form
    Public gName As String, gID As Integer, gCategory As String
    Public tooltipImage As Image, tooltipText As String, tooltipIsImage As Boolean, tooltipID As Integer
    Public tQuickForm As Integer, tQuickName As String, tImagePath As String, updateControl As Boolean
    ''' <summary>
    ''' Declared with upper bound 7, so it holds eight entries, indexes 0 to 7.
    ''' </summary>
    Public tQuickArray(7) As String, initDate As Date
    ''' <summary>
    ''' Comma-separated folder numbers built by getChildrenRecursive, e.g. "3,7,9".
    ''' </summary>
    Public listofChildren As String
    '----------Appearance Variables
    Public tFont As String, tFontSize As Integer, fontChanged As Boolean, tButtonName As String
    '-------Capture Variables
    Public captureFileName As String
    Public screenClipMode As Integer, qBiWeek As Integer, autoClose As Integer, qHideArchives As Integer
    Public tViewerHeight As Integer, qBackup As Integer
    '---------Favorites Variables
    Public nFavorites As Integer, bShowFavorites As Integer
    Public iniSortParameter As Integer, iniSortDirection As Integer
    '----------Password Window Variables
    Public tPasswordSymbols As String
    Public tMenu As ToolStripMenuItem
    Public generalDragDropImage As Image, generalDragDroptext As String
    '----- Alarm
    Public alarmTime As DateTime = Now.AddMinutes(-30), alarmDate As Date = Today.AddDays(-1), alarmID As Integer = 0
    '-------Alert Table Colors
    Public rctColorName As String, rctBorder As Integer
    '--------App's Screen Resolution
    Public screenWidth As Integer = Screen.PrimaryScreen.Bounds.Width
    Public screenHeight As Integer = Screen.PrimaryScreen.Bounds.Height
    ''' <summary>
    ''' These user32 calls give focus back to the window that was in front before a hotkey paste.
    ''' </summary>
    Public Declare Function SetForegroundWindow Lib "user32.dll" (ByVal hwnd As Integer) As Integer
    Public Declare Function GetForegroundWindow Lib "user32" () As Integer
    Public Declare Function SetActiveWindow Lib "user32.dll" (ByVal hwnd As Integer) As Integer

    ''' <summary>
    ''' The Alt+key hotkey only brings the tree window forward.
    ''' </summary>
    Private Sub hk1_Press(ByVal s As Object, ByVal e As shortCut.HotKeyEventArgs) _
        Handles hk1.Press
        frmTree.showWindow()
    End Sub

    ''' <summary>
    ''' Ctrl+key hotkey. It puts the selected item on the clipboard and then gives focus back to the
    ''' window the user was in. After a 500 ms pause it types or pastes into that window and clears
    ''' the clipboard. Any failure, including no selected node, is only logged.
    ''' </summary>
    Private Sub hk2_Press(ByVal s As Object, ByVal e As shortCut.HotKeyEventArgs) _
        Handles hk2.Press
        Try
            ' Captured before any clipboard work, so the paste goes to the window the user was
            ' typing in and not to this app.
            currentWindowHandle = GetForegroundWindow()
            If Not frmTree.mnuClipboard.Checked Then
                ' The Tag layout matches getFilTag: Tag(3) is the value, Tag(4) the item type and
                ' Tag(6) the long note. With no node selected the error is logged.
                ' Folders and the root ("Dir" names) hold a level in Tag(4), not a type: they type nothing.
                If Mid(frmTree.trvMain.SelectedNode.Name, 1, 1) = "D" Then Exit Sub
                ' Tag(4) is the item type stored as text; 5 and 6 are group numbers and are
                ' skipped.
                Select Case CType(frmTree.trvMain.SelectedNode.Tag(4).ToString(), Integer)
                    Case 5, 6
                        'do nothing for groups
                    Case itemTypes.basic, itemTypes.website, itemTypes.file, itemTypes.email
                        'for basic, website, file, email => use clipboard
                        Clipboard.SetText(frmTree.trvMain.SelectedNode.Tag(3).ToString())
                        Console.WriteLine("0,1,3,7 text is " & frmTree.trvMain.SelectedNode.Tag(3).ToString())
                        SetActiveWindow(currentWindowHandle)
                        SetForegroundWindow(currentWindowHandle)
                        Thread.Sleep(500)
                        ' SendKeys treats + ^ % ~ ( ) { } [ ] as commands, so each one is wrapped
                        ' in braces to be typed literally; "a+b" is sent as "a{+}b".
                        SendKeys.SendWait(RegularExpressions.Regex.Replace(Clipboard.GetText(), "[+^%~(){}\[\]]", "{$0}"))
                        Clipboard.Clear()
                    Case itemTypes.note
                        'for notes
                        Clipboard.SetText(frmTree.trvMain.SelectedNode.Tag(6).ToString())
                        SetActiveWindow(currentWindowHandle)
                        SetForegroundWindow(currentWindowHandle)
                        Thread.Sleep(500)
                        SendKeys.SendWait("^v")
                        Clipboard.Clear()
                    Case itemTypes.image
                        'for image
                        Clipboard.SetImage(Image.FromFile(frmTree.trvMain.SelectedNode.Tag(3).ToString()))
                        SetActiveWindow(currentWindowHandle)
                        SetForegroundWindow(currentWindowHandle)
                        Thread.Sleep(500)
                        SendKeys.SendWait("^v")
                        Clipboard.Clear()
                End Select
            Else
                'use it from clipboard manager
                Clipboard.SetText(frmTree.trvMain.SelectedNode.Tag(3).ToString())
                SetActiveWindow(currentWindowHandle)
                SetForegroundWindow(currentWindowHandle)
                Thread.Sleep(500)
                SendKeys.SendWait("^v")
                Clipboard.Clear()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' On failure the error is logged and myConn stays closed, so every later query fails into its
    ''' own handler.
    ''' </summary>
    Public Sub dbInit()
        Try
            ' The database file is expected in the user's roaming application data folder.
            myConn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Easy Keep Lite.mdb", "", "", -1)
            myCmd.ActiveConnection = myConn
            ' All commands through myCmd are raw SQL text.
            myCmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Jet keeps a .ldb lock file beside an open database. Each lock file that exists is deleted;
    ''' if deleting it raises an IOException, the file is in use and another instance is assumed.
    ''' Each check assigns the result, so the value returned comes from the second file's check
    ''' alone.
    ''' </summary>
    Public Function previousInstanceFound() As Boolean
        Try
            previousInstanceFound = False
            If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Easy Keep.ldb") Then
                Try
                    'delete file
                    File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Easy Keep.ldb")
                    previousInstanceFound = False
                Catch ex As DirectoryNotFoundException
                    previousInstanceFound = False
                Catch ex As IOException
                    previousInstanceFound = True
                End Try
            Else
                previousInstanceFound = False
            End If
            If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Easy Keep Lite.ldb") Then
                Try
                    'delete file
                    File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Easy Keep Lite.ldb")
                    previousInstanceFound = False
                Catch ex As DirectoryNotFoundException
                    previousInstanceFound = False
                Catch ex As IOException
                    previousInstanceFound = True
                End Try
            Else
                previousInstanceFound = False
            End If
        Catch ex As Exception
            previousInstanceFound = False
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Function
    ''' <summary>
    ''' Joins the year, month, day, hour, minute and second with no zero padding. The same digits
    ''' can therefore come from different times: month 1 day 12 and month 11 day 2 both give "112"
    ''' in that part.
    ''' </summary>
    Public Function getNowID() As String
        Try
            getNowID = Now.Year.ToString & Now.Month.ToString & Now.Day.ToString & Now.Hour.ToString & Now.Minute.ToString &
                   Now.Second.ToString
        Catch ex As Exception
            getNowID = "000000000"
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Function

    ''' <summary>
    ''' Reads the single Options row with ID 1 by column position, so the SELECT list order must
    ''' match the Fields indexes below. Each column that is null gets a default, which is written
    ''' back through updateNewField and also used in memory. An error part way through leaves the
    ''' later globals unset.
    ''' </summary>
    Public Sub getHotKey()
        Try
            Dim tSQL As String = "SELECT hotKey1, hotKey2, tPaste, maxClipItems, fontName, fontSize, showToolTip, tBackup, nFavorite, bShowFavorite, screenClip, qBiWeek, qhideArchives, iniSortParameter, iniSortDirection, rctColorName, rctBorder, viewerHeight, passwordSymbols, tTreeSort, rootName  FROM Options WHERE ID = 1"

            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
            thotKey1 = myRst.Fields(0).Value
            thotKey2 = myRst.Fields(1).Value
            Dim converter = New KeysConverter()
            ' KeysConverter turns the stored key name into a Keys value; the same key is
            ' registered with Alt for hk1 and with Ctrl for hk2.
            Dim key As Keys = converter.ConvertFrom(thotKey1)
            hk1 = shortCut.Create(shortCut.Modifier.Alt, key)
            hk2 = shortCut.Create(shortCut.Modifier.Ctrl, key)
            tPaste = myRst.Fields(2).Value
            maxClipItems = myRst.Fields(3).Value
            ' The font is built from the stored name and size; tFont and tFontSize keep the same
            ' two values for the appearance settings.
            appFont = New Font(CStr(myRst.Fields(4).Value), CInt(myRst.Fields(5).Value))
            tFont = myRst.Fields(4).Value
            tFontSize = myRst.Fields(5).Value
            tShowToolTip = myRst.Fields(6).Value
            '-----------Backup Quantity--------------------------
            If IsDBNull(myRst.Fields(7).Value) Then
                updateNewField("qBackup", "Int", "0")
                qBackup = 0
            Else
                qBackup = myRst.Fields(7).Value
            End If
            If IsDBNull(myRst.Fields(8).Value) Then
                updateNewField("nFavorite", "Int", "10")
                nFavorites = 10
            Else
                nFavorites = myRst.Fields(8).Value
            End If
            If IsDBNull(myRst.Fields(9).Value) Then
                updateNewField("bShowFavorite", "Int", "0")
                bShowFavorites = 0
            Else
                bShowFavorites = myRst.Fields(9).Value
            End If
            If IsDBNull(myRst.Fields(10).Value) Then
                updateNewField("screenClip", "Int", "0")
                screenClipMode = 0
            Else
                screenClipMode = myRst.Fields(10).Value
            End If
            If IsDBNull(myRst.Fields(11).Value) Then
                updateNewField("qBiWeek", "Int", "0")
                qBiWeek = 0
            Else
                qBiWeek = myRst.Fields(11).Value
            End If
            If IsDBNull(myRst.Fields(12).Value) Then
                updateNewField("qHideArchives", "Int", "0")
                qHideArchives = 0
            Else
                qHideArchives = myRst.Fields(12).Value
            End If
            If IsDBNull(myRst.Fields(13).Value) Then
                updateNewField("iniSortParameter", "Int", "0")
                iniSortParameter = 0
            Else
                iniSortParameter = myRst.Fields(13).Value
            End If
            If IsDBNull(myRst.Fields(14).Value) Then
                updateNewField("iniSortDirection", "Int", "0")
                iniSortDirection = 0
            Else
                iniSortDirection = myRst.Fields(14).Value
            End If
            If IsDBNull(myRst.Fields(15).Value) Then
                updateNewField("rctColorName", "Text", "Black")
                rctColorName = "Black"
            Else
                rctColorName = myRst.Fields(15).Value
            End If
            If IsDBNull(myRst.Fields(16).Value) Then
                updateNewField("rctBorder", "Int", "1")
                rctBorder = 1
            Else
                rctBorder = myRst.Fields(16).Value
            End If
            If IsDBNull(myRst.Fields(17).Value) Then
                updateNewField("viewerHeight", "Int", "1")
                tViewerHeight = 1
            Else
                tViewerHeight = myRst.Fields(17).Value
            End If
            If IsDBNull(myRst.Fields(18).Value) Then
                ' The default is a comma-separated list of 28 tokens, stored and kept in memory
                ' unchanged.
                updateNewField("passwordSymbols", "Text", "c1,c2,c3,c4,c5,c6,c7,c8,c9,c10,c11,c12,c13,c14,c15,c16,c17,c18,c19,c20,c21,c22,c23,c24,c25,c26,c27,c28")
                tPasswordSymbols = "c1,c2,c3,c4,c5,c6,c7,c8,c9,c10,c11,c12,c13,c14,c15,c16,c17,c18,c19,c20,c21,c22,c23,c24,c25,c26,c27,c28"
            Else
                tPasswordSymbols = myRst.Fields(18).Value
            End If
            If IsDBNull(myRst.Fields(19).Value) Then
                updateNewField("tTreeSort", "Int", "0")
                tTreeSort = TreeSort.Name
            Else
                ' The cast does not range-check, so a stored value outside 0 to 2 is kept as is.
                tTreeSort = CType(myRst.Fields(19).Value, TreeSort)
            End If
            If IsDBNull(myRst.Fields(20).Value) Then
                updateNewField("rootName", "Text", "Items")
                rootName = "Items"
            Else
                rootName = myRst.Fields(20).Value
            End If
            '---------------------------------------------------------
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' The UPDATE has no WHERE clause, so it sets the column in every Options row. The field name
    ''' is placed in the SQL as given, so callers pass a known column name. "Int" values go through
    ''' CType, so a non-numeric value throws and is logged; any other tType does nothing.
    ''' </summary>
    Private Sub updateNewField(tFieldName As String, tType As String, tValue As String)
        Try
            Dim tSQL As String = ""
            If tType = "Int" Then
                tSQL = "UPDATE Options SET " & tFieldName & " = " & CType(tValue, Integer)
                myCmd.CommandText = tSQL
                myRst = myCmd.Execute
            ElseIf tType = "Text" Then
                tSQL = "UPDATE Options SET " & tFieldName & " = '" & tValue & "'"
                myCmd.CommandText = tSQL
                myRst = myCmd.Execute
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Returns the kind letter, "D" for folders and the root; an empty name gives an empty string.
    ''' </summary>
    Public Function getNodeType(ByVal tName As String) As String
        Try
            getNodeType = Mid(tName, 1, 1)
        Catch ex As Exception
            getNodeType = "returnError"
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Function
    Public Function getNodeNumber(ByVal tName As String) As Integer
        Try
            ' The number starts at the fourth character, after a three-letter prefix: "Dir12"
            ' gives 12.
            getNodeNumber = CType(Mid(tName, 4), Integer)
        Catch ex As Exception
            getNodeNumber = CType("returnError", Integer)
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Function

    ''' <summary>
    ''' TOP 1 with a descending order returns the highest id, and the next id is that plus one: a
    ''' highest dirID of 41 sets lastDirID to 42. On an empty table, reading the field at EOF
    ''' throws, so the counters are left unchanged. A failure on Dirs also skips Fils.
    ''' </summary>
    Public Sub getCounters()
        Try
            Dim tSQL As String = "SELECT TOP 1 dirID FROM Dirs ORDER BY dirID DESC"

            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
            lastDirID = CType(myRst.Fields(0).Value, Long) + 1
            '-------------------------------------------------------------
            tSQL = "SELECT TOP 1 filID FROM Fils ORDER BY filID DESC"
            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
            lastFilID = CType(myRst.Fields(0).Value, Long) + 1
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Tag layout for items: 0 filID, 1 ParentID, 2 label, 3 value, 4 itemType, 5 customSort, 6
    ''' long note, all as strings. A null long note becomes an empty string.
    ''' </summary>
    Public Function getFilTag(ByVal tFilID As Integer) As String()
        Try
            Dim tSQL As String = "SELECT filID, ParentID, filLabel, filValue, itemType, customSort, longNote FROM Fils WHERE filID = " & tFilID & " ORDER BY filID DESC"
            Dim tLongNote As String
            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
            If IsDBNull(myRst.Fields(6).Value) Then tLongNote = "" Else tLongNote = myRst.Fields(6).Value
            getFilTag = New String() {myRst.Fields(0).Value, myRst.Fields(1).Value, myRst.Fields(2).Value, myRst.Fields(3).Value, myRst.Fields(4).Value, myRst.Fields(5).Value, tLongNote}
        Catch ex As Exception
            ' The fallback array has six entries, indexes 0 to 5, so it has no long-note slot.
            getFilTag = New String() {"1", "1", "1", "1", "1", "1"}
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Function
    ''' <summary>
    ''' Indexes 0 to 5 are the first six DIRS columns in table order, because of DIRS.*. Index 6 is
    ''' the joined category's qArchive, converted through Integer to text. A folder whose category
    ''' has no CATEGORIES row is not returned, and the query then throws at EOF and gives the
    ''' fallback.
    ''' </summary>
    Public Function getDirTag(ByVal tDirID As Integer) As String()
        Try
            Dim tSQL As String = "SELECT DIRS.*, CATEGORIES.qArchive FROM DIRS INNER JOIN CATEGORIES ON DIRS.Category = CATEGORIES.catID WHERE dirID = " & tDirID & " ORDER BY dirName ASC"
            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
            getDirTag = New String() {myRst.Fields(0).Value, myRst.Fields(1).Value, myRst.Fields(2).Value, myRst.Fields(3).Value, myRst.Fields(4).Value, myRst.Fields(5).Value, CType(myRst.Fields("qArchive").Value, Integer)}
        Catch ex As Exception
            getDirTag = New String() {"1", "1", "1", "1", "1", "1", "1"}
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Function
    ''' <summary>
    ''' Returns the item with the highest filID in the same layout as getFilTag.
    ''' </summary>
    Public Function getLastFilTag() As String()
        Try
            Dim tSQL As String = "SELECT TOP 1 filID, ParentID, filLabel, filValue, itemType, customSort, longNote  FROM Fils ORDER BY filID DESC"
            Dim tLongNote As String
            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
            If IsDBNull(myRst.Fields(6).Value) Then tLongNote = "" Else tLongNote = myRst.Fields(6).Value
            getLastFilTag = New String() {myRst.Fields(0).Value, myRst.Fields(1).Value, myRst.Fields(2).Value, myRst.Fields(3).Value, myRst.Fields(4).Value, myRst.Fields(5).Value, tLongNote}
        Catch ex As Exception
            ' The integer -1 values become "-1" strings in the String array; like getFilTag's
            ' fallback there are only six entries.
            getLastFilTag = New String() {-1, -1, -1, -1, -1, -1}
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Function
    ''' <summary>
    ''' The use count is kept in qDividerHeight with 297 added. A stored 300 gives currUses 3; with
    ''' tNumber 30 the result is True, because 3 &lt; 30, and 301 is written back. The counter is
    ''' increased whether the result is True or False. Any error gives False.
    ''' </summary>
    Public Function trialUsesOK(ByVal tNumber As Integer) As Boolean
        Try
            Dim tSQL As String = "SELECT qDividerHeight FROM Options WHERE ID = 1"
            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
            currUses = myRst.Fields(0).Value - 297
            If currUses < tNumber Then
                trialUsesOK = True
            Else
                trialUsesOK = False
            End If
            tSQL = "UPDATE OPTIONS SET qDividerHeight = " & currUses + 297 + 1 & " WHERE ID = 1"
            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
        Catch ex As Exception
            trialUsesOK = False
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Function
    ''' <summary>
    ''' Counts every Fils row; with tNumber 50, 49 rows give True and 50 give False.
    ''' </summary>
    Public Function trialItemsOK(ByVal tNumber As Integer) As Boolean
        Try
            Dim tSQL As String = "SELECT COUNT(filID) From Fils"
            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
            If CInt(myRst.Fields(0).Value) < tNumber Then
                trialItemsOK = True
            Else
                trialItemsOK = False
            End If
        Catch ex As Exception
            trialItemsOK = False
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Function

    ''' <summary>
    ''' The check is on frmTree, not on pForm; while the tree window is minimized tForm keeps the
    ''' position it already has.
    ''' </summary>
    Public Sub setInitLocation(ByVal tForm As Form, ByVal pForm As Form, ByVal xMargin As Integer, ByVal yMargin As Integer)
        Try
            If Not frmTree.WindowState = FormWindowState.Minimized Then
                tForm.Left = pForm.Left + xMargin
                tForm.Top = pForm.Top + yMargin
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Appends ",number" for this node and then descends only into "D" children, so item numbers
    ''' never enter the list.
    ''' </summary>
    Public Sub childrenRecursive(ByVal n As TreeNode)
        Try
            listofChildren = listofChildren & "," & CType(getNodeNumber(n.Name), String)

            For Each nd As TreeNode In n.Nodes
                If getNodeType(nd.Name) = "D" Then
                    childrenRecursive(nd)
                End If
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Starts the list with the given node's number and no leading comma. Folders are visited depth
    ''' first, e.g. Dir3 holding Dir7, which holds Dir9, gives "3,7,9".
    ''' </summary>
    Public Sub getChildrenRecursive(ByVal tNode As TreeNode)
        Try
            listofChildren = CType(getNodeNumber(tNode.Name), String)
            For Each nd As TreeNode In tNode.Nodes
                If getNodeType(nd.Name) = "D" Then
                    childrenRecursive(nd)
                End If
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    Public Sub resetIdentifiers()
        Try
            inputAction = tAction.addItem
            selectedGrpIndex = ""
            itemName = ""
            itemValue = ""
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' selectedGrpIndex is read before resetIdentifiers clears it. Find searches every level; if no
    ''' node matches, index 0 throws, and the reset is skipped.
    ''' </summary>
    Public Sub backToPlace()
        Try
            frmTree.trvMain.SelectedNode = frmTree.trvMain.Nodes.Find("Dir" & selectedGrpIndex, True)(0)
            resetIdentifiers()
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Applies appFont to every control at every depth except those named "chkView"; the children
    ''' of chkView still get the font, because the recursion continues below it.
    ''' </summary>
    Public Sub setFonts(ByVal tForm As Form)
        Dim tFont As Font = appFont
        Try
            For Each ctl As Control In tForm.Controls
                If Not ctl.Name = "chkView" Then ctl.Font = tFont
                setFontRecursive(ctl, tFont)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    Private Sub setFontRecursive(ByVal parent As Control, ByVal tFont As Font)
        Try
            ' Nothing to walk for a null parent.
            If parent Is Nothing Then Return
            For Each ctl As Control In parent.Controls
                If Not ctl.Name = "chkView" Then ctl.Font = tFont
                setFontRecursive(ctl, tFont)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Only direct children of TableLayoutPanel1 are visited; nested buttons keep their colour.
    ''' </summary>
    Public Sub resetInstantForm()
        Try
            For Each ctl As Control In frmQuickInfo.TableLayoutPanel1.Controls

                If TypeOf ctl Is Button Then
                    CType(ctl, Button).BackColor = SystemColors.Control
                End If
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Keeps only the newest maxClipItems clipboard rows. A client-side static cursor lets MoveLast
    ''' reach the last of the newest rows, which has the smallest kept id i. Everything below i is
    ''' then deleted, e.g. with 20 kept and ids 1 to 50, i is 31 and rows 1 to 30 go. Fewer rows
    ''' than the limit still deletes rows below the oldest one, which are none.
    ''' </summary>
    Public Sub numberofClips()
        Try
            Dim tSQL As String, i As Integer = 0, j As Integer = 0, imagepath As String = ""
            myRst.CursorLocation = CursorLocationEnum.adUseClient
            tSQL = "Select TOP " & CType(maxClipItems, String) & " * FROM Clipboard ORDER BY clipID DESC"
            myCmd.CommandText = tSQL
            ' Opened on the shared myRst rather than through Execute, because Execute returns a
            ' forward-only cursor that cannot MoveLast.
            myRst.Open(tSQL, myConn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly, ADODB.CommandTypeEnum.adCmdText)

            myRst.MoveLast()
            i = myRst.Fields(0).Value
            tSQL = "DELETE FROM ClipBoard WHERE clipID < " & CType(i, String)
            myCmd.CommandText = tSQL
            ' This replaces myRst, so the static recordset opened above is no longer referenced.
            myRst = myCmd.Execute
            ' Clip images are named by number, so every number from 1 to i - 1 (the deleted rows) is
            ' checked for a file.
            For j = 1 To i - 1
                imagepath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\easyInfo\Images\" &
                                CType(j, String) & ".png"
                If File.Exists(imagepath) Then File.Delete(imagepath)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Single quotes are doubled for the Jet string literals.
    ''' </summary>
    Public Sub updateFavoriteLabel(ByVal tName As String, ByVal tType As String, ByVal tID As Integer)
        Try
            ' Only the favorite rows matching both the id and the type are relabelled.
            Dim tSQL As String = "UPDATE Favorites SET tLabel = '" & Replace(tName, "'", "''") & "' WHERE tID = " & tID & " AND tType = '" & Replace(tType, "'", "''") & "'"
            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' The first open, with OpenOrCreate, only makes sure the file exists, so the Append open that
    ''' follows finds it. Each call adds one line: "Message: ", the message, "///", the trace. title
    ''' is not written.
    ''' </summary>
    Public Sub WriteToErrorLog(ByVal msg As String, ByVal stkTrace As String, ByVal title As String)
        Dim fs As New FileStream(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\easyInfo\errorLog.txt", FileMode.OpenOrCreate, FileAccess.ReadWrite)
        Dim m_streamWriter As New StreamWriter(fs)
        m_streamWriter.Close()
        fs.Close()
        Dim s As New FileStream(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\easyInfo\errorLog.txt", FileMode.Append, FileAccess.Write)
        Dim sWriter As New StreamWriter(s)
        sWriter.Write("Message: " & msg & "///" & stkTrace & vbCrLf)
        sWriter.Close()
        s.Close()
    End Sub
    ''' <summary>
    ''' The log is read outside the Try, so a missing log file raises to the caller; an empty log
    ''' sends nothing.
    ''' </summary>
    Public Sub sendErrorReport()
        Dim tPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\easyInfo\errorLog.txt"
        If Len(File.ReadAllText(tPath)) < 1 Then
            'there is nothing to send
            Exit Sub
        End If
        Try
            ' The report file is named by a product id read from the registry through GetSetting,
            ' with "0" when none is stored.
            Dim tProductID As Integer = CType(GetSetting("Easy Keep", "ERP", "tProductID", "0"), Integer)
            Dim request As WebRequest = WebRequest.Create("ftp://ftp.errorreports.example/easyAccessErrorLogs/" & tProductID & ".txt")
            request.Method = WebRequestMethods.Ftp.UploadFile
            request.Credentials = New NetworkCredential("reports@errorreports.example", "PASSWORD_PLACEHOLDER")
            Dim sourceStream As New StreamReader(tPath)
            ' The log is uploaded as UTF-8 bytes, with ContentLength set to the byte count before
            ' the request stream is written.
            Dim fileContents As Byte() = Encoding.UTF8.GetBytes(sourceStream.ReadToEnd())
            sourceStream.Close()
            request.ContentLength = fileContents.Length
            Dim requestStream As Stream = request.GetRequestStream()
            requestStream.Write(fileContents, 0, fileContents.Length)
            requestStream.Close()
            ' The upload finishes when the response is fetched, so the success message only
            ' appears if no step threw.
            Dim response As FtpWebResponse = CType(request.GetResponse(), FtpWebResponse)
            response.Close()
            MessageBox.Show("Report Sent Successfully")
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a folder row under pGroup at levelGroup with category 13, customSort 0 and filter 0;
    ''' single quotes in the name are doubled. No dirID is supplied here, and lastDirID is not
    ''' changed.
    ''' </summary>
    Public Sub newSubGroup(ByVal pGroup As Integer, ByVal tGroup As String, ByVal levelGroup As Integer)
        Try
            Dim tSQL As String = "INSERT INTO Dirs (dirName, Category, ParentID, tLevel, customSort, filter ) VALUES ('" &
                           Replace(tGroup, "'", "''") & "' , 13, " & CType(pGroup, String) & "," & CType(levelGroup, String) & ", 0, 0)"
            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' OK gives True; Cancel, closing the box or an error gives False.
    ''' </summary>
    Public Function askToDelete(ByVal tForm As Form) As Boolean
        Try
            askToDelete = False
            If MessageBox.Show(tForm, "Are you sure you want to delete this item?", "Confirm Deletion",
                               MessageBoxButtons.OKCancel, MessageBoxIcon.Warning,
                               MessageBoxDefaultButton.Button1) = DialogResult.OK Then
                askToDelete = True
            Else
                askToDelete = False
            End If
        Catch ex As Exception
            askToDelete = False
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Function
    ''' <summary>
    ''' Finds the first alarmed appointment that is still ahead. Rows for today count only if their
    ''' time is later than now; the first row on a later date is taken. If none qualifies, the alarm
    ''' globals keep their previous values.
    ''' </summary>
    Public Sub getNextAlarm()
        Try
            ' Local copies freeze today and now, so every row in the loop is compared with the
            ' same moment.
            Dim Today As Date = Microsoft.VisualBasic.Today
            Dim Now As DateTime = Microsoft.VisualBasic.Now
            ' The date is written as #MM/dd/yyyy# with the invariant culture, the literal form Jet
            ' reads. tAlarm = -1 is Jet's True.
            Dim tSQL As String = "SELECT tDate, tTime, filID FROM APPOINTMENTS WHERE (tAlarm = -1) AND (tDate >= #" & Today.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "#)  ORDER BY tDate, tTime ASC"

            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
            While Not myRst.EOF
                If myRst.Fields(0).Value = Today Then
                    If myRst.Fields(1).Value > Now Then
                        alarmDate = myRst.Fields(0).Value
                        alarmTime = myRst.Fields(1).Value
                        alarmID = myRst.Fields(2).Value
                        Exit While
                    Else
                        myRst.MoveNext()
                    End If
                ElseIf myRst.Fields(0).Value > Today Then
                    alarmDate = myRst.Fields(0).Value
                    alarmTime = myRst.Fields(1).Value
                    alarmID = myRst.Fields(2).Value
                    Exit While
                End If
            End While
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Stores each node's position among its siblings as customSort; "D" nodes go to Dirs and all
    ''' others to Fils, keyed by Tag(0). The whole subtree below is then written the same way.
    ''' </summary>
    Private Sub saveSortRecursive(ByVal n As TreeNode)
        Try
            Dim tSQL As String
            '---------------------------------------------------------------------------------
            If Mid(n.Name, 1, 1) = "D" Then
                'record is a folder
                tSQL = "UPDATE Dirs SET customSort  = " & n.Index & " WHERE dirID = " & CType(n.Tag(0), Integer)
                myCmd.CommandText = tSQL
                myRst = myCmd.Execute
            Else
                tSQL = "UPDATE Fils SET customSort  = " & n.Index & " WHERE filID = " & CType(n.Tag(0), Integer)
                myCmd.CommandText = tSQL
                myRst = myCmd.Execute
                '---------------------------------------------------------------------------------
            End If

            For Each child As TreeNode In n.Nodes
                saveSortRecursive(child)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Hands a web address, mail link, folder or document to the desktop, as Process.Start does.
    ''' Mono's shell execute does not go on to xdg-open when the target cannot be run, so that is
    ''' done here.
    ''' </summary>
    Public Function startDocument(ByVal tTarget As String) As Process
        Try
            Return Process.Start(tTarget)
        Catch ex As ComponentModel.Win32Exception When Environment.OSVersion.Platform = PlatformID.Unix
            ' Only on Unix, and only for Win32Exception. Surrounding quotes are trimmed,
            ' backslashes become slashes, and the path is quoted once, so \docs\a.txt is opened as
            ' "/docs/a.txt". Other errors reach the caller.
            Return Process.Start("xdg-open", """" & tTarget.Trim(""""c).Replace("\", "/") & """")
        End Try
    End Function
    ''' <summary>
    ''' A Command of its own, so the shared myCmd never carries these parameters.
    ''' </summary>
    Public Function newCommand(ByVal tSQL As String) As ADODB.Command
        ' The connection must already be open; the caller adds parameters and executes.
        newCommand = New ADODB.Command
        newCommand.ActiveConnection = myConn
        newCommand.CommandType = ADODB.CommandTypeEnum.adCmdText
        newCommand.CommandText = tSQL
    End Function

    ''' <summary>
    ''' Starts at the children of tNode, so tNode itself is never written; each child's subtree is
    ''' saved in full.
    ''' </summary>
    Public Sub CallSortRecursive(ByVal tNode As TreeNode)
        Try
            For Each n As TreeNode In tNode.Nodes
                saveSortRecursive(n)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub
End Module
