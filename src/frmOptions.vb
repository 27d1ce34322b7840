''' <summary>
''' Runs the options dialog. On load it copies settings from shared variables (iniSortParameter,
''' rctBorder, thotKey1, rootName and others) into its controls. Apply writes the control values
''' back in one UPDATE on the Options table and into those same variables, then re-registers the
''' hotkeys and refreshes the tree form where needed. Other handlers act on the database file
''' directly: backup and restore copy it between the application data folder and Documents\easyInfo,
''' export writes the Fils rows to a CSV, and repair closes the shared connection, compacts the file
''' and calls dbInit. The password-symbol check boxes keep their symbol in Tag; findControlsandCheck
''' ticks them from a comma list and makeSymbolString rebuilds that list.
''' </summary>
Public Class frmOptions
  ''' <summary>
  ''' formLoad is True while Load fills the controls, so change events raised by that filling are
  ''' not taken as user edits. spaceCalculated makes the folder-size scan run once per instance of
  ''' the form.
  ''' </summary>
  Dim formLoad As Boolean = False, hotkeyChanged As Boolean = False, spaceCalculated As Boolean = False
  ''' <summary>
  ''' Holds Chr of each ticked box's Tag. Entries are added or removed as boxes change state, and
  ''' writeSymbolsLabel reads the list.
  ''' </summary>
  Dim lSymbols As New List(Of String)

  ''' <summary>
  ''' Shows or hides the tree form's Favorites menu at once as a preview. Cancel restores it from
  ''' bShowFavorites, and only Apply stores the choice.
  ''' </summary>
  Private Sub cmbShowFavorites_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbShowFavorites.SelectedIndexChanged
    Try
      If cmbShowFavorites.SelectedIndex = 0 Then
        frmTree.mnuFavorites.Visible = False
      Else
        frmTree.mnuFavorites.Visible = True
      End If
    Catch ex As Exception
      Console.WriteLine(ex.ToString, "Error")
      Console.WriteLine("---------------------")
      errLogFile.WriteLineAsync(ex.ToString)
    End Try
  End Sub

  Private Sub btnOrganize_Click(sender As Object, e As EventArgs) Handles btnOrganize.Click
    frmOrganizeFavorites.Show()
  End Sub

  Private Sub btnBackupNow_Click(sender As Object, e As EventArgs) Handles btnBackupNow.Click
    Try
      ' Overwrite is True, so each backup replaces the one before it. Any failure, such as a
      ' missing easyInfo folder, ends in the catch with a failure message and a log entry.
      System.IO.File.Copy(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Easy Keep Lite.mdb", My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\easyInfo\EasyAcess_Backup.mdb", True)
      MessageBox.Show(Me, "Backup successful.", "Backup successful.", MessageBoxButtons.OK, MessageBoxIcon.Information)
    Catch ex As Exception
      MessageBox.Show(Me, "Backup not successful.", "Backup not successful.", MessageBoxButtons.OK, MessageBoxIcon.Information)
      Console.WriteLine(ex.ToString, "Error")
      Console.WriteLine("---------------------")
      errLogFile.WriteLineAsync(ex.ToString)
    End Try
  End Sub

  Private Sub btnViewBackup_Click(sender As Object, e As EventArgs) Handles btnViewBackup.Click
    Try
      ' Passes the same backup path that Backup Now writes to startDocument.
      startDocument(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "/easyInfo/EasyAcess_Backup.mdb")
    Catch ex As Exception
      Console.WriteLine(ex.ToString, "Error")
      Console.WriteLine("---------------------")
      errLogFile.WriteLineAsync(ex.ToString)
    End Try
  End Sub

  Private Sub btnRestoreBackup_Click(sender As Object, e As EventArgs) Handles btnRestoreBackup.Click
    Try
      ' Reverses the backup copy and overwrites the live database file in the application data
      ' folder with the saved copy.
      System.IO.File.Copy(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\easyInfo\EasyAcess_Backup.mdb", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Easy Keep Lite.mdb", True)
      MessageBox.Show(Me, "Backup restored.", "Backup restored.", MessageBoxButtons.OK, MessageBoxIcon.Information)
    Catch ex As Exception
      MessageBox.Show(Me, "Backup not restored.", "Backup not restored.", MessageBoxButtons.OK, MessageBoxIcon.Information)
      Console.WriteLine(ex.ToString, "Error")
      Console.WriteLine("---------------------")
      errLogFile.WriteLineAsync(ex.ToString)
    End Try
  End Sub

  Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
    Dim strFile As String,
        objWriter As IO.StreamWriter = Nothing,
        szLabel As String = "", szValue As String = "", szNote As String = "", szDir As String = "", szSQLDir As String

    ' OpenTextFileWriter is called with append False, so each export truncates the earlier CSV.
    ' The open sits outside the Try, so a failure to open it leaves this handler without the
    ' message box or log entry.
    strFile = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\easyInfo\EasyAccess_Backup.csv"
    objWriter = My.Computer.FileSystem.OpenTextFileWriter(strFile, False)
    Try
      ' Items in the root (ParentID 0) have no Dirs row; the left join keeps them with no group name.
      szSQLDir = "SELECT Dirs.dirName, Fils.filLabel, Fils.filValue, Fils.longNote FROM Fils LEFT JOIN Dirs ON Fils.ParentID = Dirs.dirID"
      myCmd.CommandText = szSQLDir
      myRst = myCmd.Execute
      While (Not myRst.EOF())

        ' Field indexes follow the SELECT column order: 0 dirName, 1 filLabel, 2 filValue, 3
        ' longNote. For root items the left join returns a null dirName, and DBNull's ToString
        ' gives an empty string, so the group column is written as "".
        szDir = myRst.Fields(0).Value.ToString()
        ' Inner quotes are doubled for CSV quoting, commas become the {comma} token, and CR and LF
        ' are removed so each record stays on one line. For example, the text He said "hi", ok
        ' comes out as He said ""hi""{comma} ok before it is wrapped in quotes.
        szDir = Replace(szDir, Chr(34), Chr(34) & Chr(34))
        szDir = Replace(szDir, ",", "{comma}")
        szDir = Replace(szDir, vbCrLf, "")
        szDir = Replace(szDir, vbCr, "")
        szDir = Replace(szDir, vbLf, "")
        szDir = Replace(szDir, Environment.NewLine, Chr(34) & Environment.NewLine & Chr(34))

        ' The label goes through the same quote, comma and line-break steps as the group name.
        szLabel = myRst.Fields(1).Value.ToString()
        szLabel = Replace(szLabel, Chr(34), Chr(34) & Chr(34))
        szLabel = Replace(szLabel, ",", "{comma}")
        szLabel = Replace(szLabel, vbCrLf, "")
        szLabel = Replace(szLabel, vbCr, "")
        szLabel = Replace(szLabel, vbLf, "")
        szLabel = Replace(szLabel, Environment.NewLine, Chr(34) & Environment.NewLine & Chr(34))

        ' The value goes through the same escaping steps.
        szValue = myRst.Fields(2).Value.ToString()
        szValue = Replace(szValue, Chr(34), Chr(34) & Chr(34))
        szValue = Replace(szValue, ",", "{comma}")
        szValue = Replace(szValue, vbCrLf, "")
        szValue = Replace(szValue, vbCr, "")
        szValue = Replace(szValue, vbLf, "")
        szValue = Replace(szValue, Environment.NewLine, Chr(34) & Environment.NewLine & Chr(34))

        ' The note goes through the same escaping steps. Long notes lose their line breaks and end
        ' up as one line.
        szNote = myRst.Fields(3).Value.ToString()
        szNote = Replace(szNote, Chr(34), Chr(34) & Chr(34))
        szNote = Replace(szNote, ",", "{comma}")
        szNote = Replace(szNote, vbCrLf, "")
        szNote = Replace(szNote, vbCr, "")
        szNote = Replace(szNote, vbLf, "")
        szNote = Replace(szNote, Environment.NewLine, Chr(34) & Environment.NewLine & Chr(34))

        ' Writes one record of four quoted fields in the order group, label, value, note. No
        ' header row is written.
        objWriter.WriteLine(Chr(34) & szDir & Chr(34) & "," & Chr(34) & szLabel & Chr(34) & "," & Chr(34) & szValue & Chr(34) & "," & Chr(34) & szNote & Chr(34))
        myRst.MoveNext()
      End While
      ' Closing flushes the buffered text to disk before the success message is shown.
      objWriter.Close()
      MessageBox.Show(Me, "Data Exported.", "Data Exported.", MessageBoxButtons.OK, MessageBoxIcon.Information)
    Catch ex As Exception
      ' Closes the writer on failure too, so the partial file is released.
      objWriter.Close()
      MessageBox.Show(Me, "Data not exported.", "Data not exported.", MessageBoxButtons.OK, MessageBoxIcon.Information)
      Console.WriteLine(ex.ToString, "Error")
      Console.WriteLine("---------------------")
      errLogFile.WriteLine(ex.ToString)
    End Try
  End Sub

  Private Sub btnViewExport_Click(sender As Object, e As EventArgs) Handles btnViewExport.Click
    Try
      startDocument(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "/easyInfo/EasyAccess_Backup.csv")
    Catch ex As Exception
      Console.WriteLine(ex.ToString, "Error")
      Console.WriteLine("---------------------")
      errLogFile.WriteLineAsync(ex.ToString)
    End Try
  End Sub

  Private Sub btnOpenImageLocation_Click(sender As Object, e As EventArgs) Handles btnOpenImageLocation.Click
    Try
      Me.Cursor = Cursors.WaitCursor
      startDocument(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "/easyInfo/Images/")
      Me.Cursor = Cursors.Default
    Catch ex As Exception
      Console.WriteLine(ex.ToString, "Error")
      Console.WriteLine("---------------------")
      errLogFile.WriteLineAsync(ex.ToString)
    End Try
  End Sub

  Private Sub btnOpenScreenCaptures_Click(sender As Object, e As EventArgs) Handles btnOpenScreenCaptures.Click
    Try
      startDocument(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "/easyInfo/Captures/")
    Catch ex As Exception
      Console.WriteLine(ex.ToString, "Error")
      Console.WriteLine("---------------------")
      errLogFile.WriteLineAsync(ex.ToString)
    End Try
  End Sub

  ''' <summary>
  ''' Folder sizes are worked out only the first time the Images tab is chosen. Later visits show
  ''' the stored label text, even if the folders have changed since.
  ''' </summary>
  Private Sub tbpOptions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbpOptions.SelectedIndexChanged
    If tbpOptions.SelectedTab Is tbpImages Then
      If Not spaceCalculated Then
        Me.Cursor = Cursors.WaitCursor
        ' Whatever getFolderSize returns is shown with an " MB" suffix.
        lblCopiedSize.Text = getFolderSize(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\easyInfo\Images\") & " MB"
        lblCaptureSize.Text = getFolderSize(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\easyInfo\Captures\") & " MB"
        spaceCalculated = True
        Me.Cursor = Cursors.Default
      End If
    End If
  End Sub

  Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
    Me.Cursor = Cursors.WaitCursor
    ' Writes the user's message into the error log before sendLog is called, so the note sits in
    ' the log next to the recorded errors.
    errLogFile.WriteLineAsync(txtMessage.Text)
    sendLog()
    Me.Cursor = Cursors.Default
  End Sub

  ''' <summary>
  ''' A click clears the placeholder; typed text stays.
  ''' </summary>
  Private Sub txtMessage_Click(sender As Object, e As EventArgs) Handles txtMessage.Click
    If txtMessage.Text = "Add message here..." Or txtMessage.Text = "Add personal message here..." Then txtMessage.Text = ""
  End Sub

  ''' <summary>
  ''' Puts back a placeholder when the box is left empty. The Click handler recognises this
  ''' "personal" wording as well as the shorter one.
  ''' </summary>
  Private Sub txtMessage_Leave(sender As Object, e As EventArgs) Handles txtMessage.Leave
    If txtMessage.Text = "" Then
      txtMessage.Text = "Add personal message here..."
    End If
  End Sub

  Private Sub cmbKey1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKey1.SelectedIndexChanged
    ' While Load runs, the index it sets does not count as a change. txtHotkey2 mirrors the chosen
    ' key, so both combinations show the same key.
    If Not formLoad Then hotkeyChanged = True
    txtHotkey2.Text = cmbKey1.Text
  End Sub

  Private Sub btnFont_Click(sender As Object, e As EventArgs) Handles btnFont.Click
    Try
      ' Cancel leaves the font and every setting as they were.
      If FontDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then Return
      ' The chosen font is applied to the tree and the text box at once. tFont and tFontSize keep
      ' it for Apply's UPDATE. CInt rounds the size, so 9.75 is stored as 10.
      modDatabase.fontChanged = True
      tFont = FontDialog.Font.Name
      tFontSize = CInt(FontDialog.Font.Size)
      lblFont.Text = FontDialog.Font.Name & " [" & FontDialog.Font.Size & "]"
      frmTree.trvMain.Font = FontDialog.Font
      frmTree.rtbText.Font = FontDialog.Font
    Catch ex As System.ArgumentException
      ' Any step before the one that threw stays applied.
      MsgBox("Only True Type fonts are accepted")
    End Try
  End Sub

  Private Sub cmbBorder_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBorder.SelectedIndexChanged
    ' The combo is 0-based and rctBorder is 1-based; Load subtracts 1 again. For example, index 2
    ' is stored as 3.
    rctBorder = (cmbBorder.SelectedIndex + 1)
  End Sub

  Private Sub cmbColors_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbColors.SelectedIndexChanged
    ' The colour is stored by its display text. Load finds it with FindStringExact, and a name it
    ' cannot find gives -1, which leaves the combo with nothing selected.
    rctColorName = cmbColors.Text
  End Sub

  Private Sub findControlsandCheck()
    Dim symbols As String()
    Try
      ' tPasswordSymbols is a comma-separated list. A box with a Tag is ticked exactly when that
      ' Tag is one of the list items. Boxes without a Tag keep their state.
      symbols = Split(tPasswordSymbols, ",")
      For Each ctlThis As Object In grpPasswords.Controls
        If TypeOf ctlThis Is CheckBox Then
          If ctlThis.Tag IsNot Nothing Then
            If symbols.Contains(ctlThis.Tag) Then
              ctlThis.Checked = True
            Else
              ctlThis.Checked = False
            End If
          End If
        End If
      Next

    Catch ex As Exception
      Console.WriteLine(ex.ToString, "Error")
      Console.WriteLine("---------------------")
      errLogFile.WriteLineAsync(ex.ToString)
    End Try
  End Sub

  ''' <summary>
  ''' Builds a leading-comma list and then drops the first character with Mid. For example, with
  ''' boxes tagged A and C ticked, ",A,C" becomes "A,C". With nothing ticked the result is "".
  ''' </summary>
  Private Function makeSymbolString() As String
    Dim tString As String = ""

    For Each ctlThis As Object In grpPasswords.Controls
      If TypeOf ctlThis Is CheckBox Then
        Console.Write(" ," & ctlThis.Tag)
        If ctlThis.Checked = True Then tString = tString & "," & ctlThis.Tag
      End If
    Next
    tString = Mid(tString, 2)
    Return tString
  End Function

  ''' <summary>
  ''' CheckStateChanged fires only on an actual change, so ticking every box adds to lSymbols only
  ''' the boxes that were not ticked before.
  ''' </summary>
  Private Sub mnuCheckAllPswd_Click(sender As Object, e As EventArgs) Handles mnuCheckAllPswd.Click
    For Each ctlThis As Object In grpPasswords.Controls
      If TypeOf ctlThis Is CheckBox Then
        ctlThis.Checked = True
      End If
    Next
  End Sub

  ''' <summary>
  ''' Each box that changes state fires CheckStateChanged, which removes its symbol from lSymbols.
  ''' </summary>
  Private Sub mnuClearAllPswd_Click(sender As Object, e As EventArgs) Handles mnuClearAllPswd.Click
    For Each ctlThis As Object In grpPasswords.Controls
      If TypeOf ctlThis Is CheckBox Then
        ctlThis.Checked = False
      End If
    Next
  End Sub

  ''' <summary>
  ''' Checks only that the root name is not empty. When it is valid, the name is stored in rootName
  ''' as a side effect, and Apply uses it afterwards.
  ''' </summary>
  Private Function validateForm() As Boolean
    Dim iValid As Boolean
    Try
      iValid = True
      If Len(txtRoot.Text) = 0 Then
        MsgBox("Root Name must have a value.")
        iValid = False
      Else
        rootName = txtRoot.Text
        iValid = True
      End If

    Catch ex As Exception
      iValid = True
      Console.WriteLine(ex.ToString, "Error")
      Console.WriteLine("---------------------")
      errLogFile.WriteLineAsync(ex.ToString)

    End Try
    Return iValid
  End Function

  Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
    Dim iStrSql As String
    Try
      ' The symbol string is rebuilt before validation runs. If validation fails, Apply returns
      ' and the form stays open.
      tPasswordSymbols = makeSymbolString()
      If Not validateForm() Then Return

      ' The UPDATE has no WHERE clause, so every row of Options gets these values. Text columns
      ' are quoted and numeric ones are joined in as typed. The Boolean for bShowFavorite becomes
      ' the text True or False. Quotes in rootName are doubled, so O'Neil is written as O''Neil.
      iStrSql = "UPDATE Options SET hotKey1 = '" & cmbKey1.Text & "', maxClipItems = " & txtClipItems.Text & ", fontName = '" & tFont & "', " &
        "fontSize = " & tFontSize & ", showToolTip = '" & cmbShowToolTip.SelectedIndex & "' , " &
        "nFavorite = " & txtnFavorites.Text & " , bShowFavorite = " & (cmbShowFavorites.SelectedIndex <> 0) & " , " &
        "screenClip = " & cmbScreenArea.SelectedIndex & " , " &
        "qHideArchives = " & cmbHideArchives.SelectedIndex & " , " &
        "iniSortParameter = " & cmbSortParameter.SelectedIndex & ", iniSortDirection = " & cmbSortDirection.SelectedIndex & ", " &
        "rctColorName = '" & rctColorName & "', rctBorder = " & rctBorder & ", " & "passwordSymbols = '" & tPasswordSymbols & "' , " & "tTreeSort = " & tTreeSort & " , " &
         "rootName = '" & Replace(rootName, "'", "''") & "'"
      Console.WriteLine("strSQL = " & iStrSql)
      myCmd.CommandText = iStrSql
      myRst = myCmd.Execute

      ' Hotkeys are re-registered only when the key text differs from thotKey1. The old pair is
      ' disposed first, then Alt and Ctrl combinations are created from the key that KeysConverter
      ' parses; for example, the text F8 becomes Keys.F8.
      If thotKey1 <> cmbKey1.Text Then
        hk1.Dispose()
        hk2.Dispose()
        Dim converter As KeysConverter = New KeysConverter()
        thotKey1 = cmbKey1.Text
        Dim hkey1 As Keys = converter.ConvertFrom(thotKey1)
        hk1 = shortCut.Create(shortCut.Modifier.Alt, hkey1)
        hk2 = shortCut.Create(shortCut.Modifier.Ctrl, hkey1)
      End If

      maxClipItems = txtClipItems.Text
      nFavorites = txtnFavorites.Text
      ' True when the combo index is not 0. This matches Load, which selects 1 for True and 0 for
      ' False.
      tShowToolTip = (cmbShowToolTip.SelectedIndex = 0) = False
      frmTree.trvMain.ShowNodeToolTips = tShowToolTip

      bShowFavorites = ((cmbShowFavorites.SelectedIndex <> 0) = True)
      ' appFont is rebuilt from the applied name and size, so a later Cancel restores this font.
      appFont = New Drawing.Font(tFont, tFontSize)
      screenClipMode = cmbScreenArea.SelectedIndex
      frmTree.trvMain.Nodes(0).Text = rootName
      ' The full tree is reloaded only when the archive setting actually changed.
      If qHideArchives <> cmbHideArchives.SelectedIndex Then
        qHideArchives = cmbHideArchives.SelectedIndex
        frmTree.loadFullTree()
      End If

      iniSortParameter = cmbSortParameter.SelectedIndex
      iniSortDirection = cmbSortDirection.SelectedIndex
      ' Expands the root node after it is renamed and possibly reloaded.
      frmTree.trvMain.Nodes(0).Expand()
      Me.Close()
    Catch ex As Exception
      Console.WriteLine(ex.ToString, "Error")
      Console.WriteLine("---------------------")
      errLogFile.WriteLineAsync(ex.ToString)
    End Try
  End Sub

  Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
    Try
      ' Undoes the live previews made by the font and favorites handlers, using the stored appFont
      ' and bShowFavorites.
      frmTree.trvMain.Font = appFont
      frmTree.mnuFavorites.Visible = (bShowFavorites <> 0)
      Me.Close()
    Catch ex As Exception
      Console.WriteLine(ex.ToString, "Error")
      Console.WriteLine("---------------------")
      errLogFile.WriteLineAsync(ex.ToString)
    End Try

  End Sub

  Private Sub frmOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Try
      ' Raised before any control is filled, so the change handlers can tell that these values
      ' come from Load and not from the user.
      formLoad = True
      setInitLocation(Me, frmTree, 80, 100)
      cmbSortParameter.SelectedIndex = iniSortParameter
      cmbSortDirection.SelectedIndex = iniSortDirection
      cmbSortParameter.Padding = New Padding(5, 0, 0, 0)
      cmbSortDirection.Padding = New Padding(5, 0, 5, 0)
      ' Reverses the +1 that cmbBorder_SelectedIndexChanged adds.
      cmbBorder.SelectedIndex = (rctBorder - 1)
      cmbColors.SelectedIndex = cmbColors.FindStringExact(rctColorName)
      ' FindString matches by prefix, so the first entry that starts with the stored key text is
      ' selected.
      cmbKey1.SelectedIndex = cmbKey1.FindString(thotKey1)
      txtClipItems.Text = maxClipItems
      txtnFavorites.Text = nFavorites
      txtRoot.Text = rootName
      lblFont.Text = appFont.Name & " [" & appFont.Size & "]"
      If tShowToolTip Then
        cmbShowToolTip.SelectedIndex = 1
      Else
        cmbShowToolTip.SelectedIndex = 0
      End If
      If bShowFavorites = 0 Then
        cmbShowFavorites.SelectedIndex = 0
      Else
        cmbShowFavorites.SelectedIndex = 1
      End If
      If qHideArchives = 0 Then
        cmbHideArchives.SelectedIndex = 0
      Else
        cmbHideArchives.SelectedIndex = 1
      End If

      ' The form's Tag holds the index of the tab to open on.
      tbpOptions.SelectedIndex = Me.Tag
      cmbScreenArea.SelectedIndex = screenClipMode
      ' Setting Checked here fires CheckStateChanged, which fills lSymbols with the stored
      ' symbols.
      findControlsandCheck()
      formLoad = False
    Catch ex As Exception
      Console.WriteLine(ex.ToString, "Error")
      Console.WriteLine("---------------------")
      errLogFile.WriteLineAsync(ex.ToString)

    End Try
  End Sub

  ''' <summary>
  ''' Sets the font on every descendant control, depth first. The parameter tFont is a Font and
  ''' hides the outer tFont name inside this method.
  ''' </summary>
  Private Sub ControlRecursive(parent As Control, tFont As System.Drawing.Font)
    Try
      If parent Is Nothing Then Return
      For Each ctlThis As Control In parent.Controls
        ctlThis.Font = tFont
        ControlRecursive(ctlThis, tFont)
      Next
    Catch ex As Exception
      Console.WriteLine(ex.ToString, "Error")
      Console.WriteLine("---------------------")
      errLogFile.WriteLineAsync(ex.ToString)
    End Try
  End Sub

  ''' <summary>
  ''' Closes the shared connection before copying, so the database file can be copied and compacted.
  ''' The copy in tmp1.mdb is the compact source and the original path, deleted first, is the target.
  ''' The temporary copy is deleted afterwards.
  ''' </summary>
  Private Sub btnRepairDB_Click(sender As Object, e As EventArgs) Handles btnRepairDB.Click
    Try
      myConn.Close()
      Dim strExist As String, strSource As String, strDestination As String
      strSource = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Easy Keep Lite.mdb"
      strDestination = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\easyInfo\tmp1.mdb"

      ' The lock file path is formed by swapping the .mdb extension for .ldb.
      Dim ldbfile As New IO.FileInfo(strSource.Replace(".mdb", ".ldb"))
      strExist = (ldbfile).Exists
      ' The copy must be complete before the original is deleted, because it is the only source
      ' for the compact that follows.
      My.Computer.FileSystem.CopyFile(strSource, strDestination, True)
      ' The engine compacts only into a file that does not exist yet.
      System.IO.File.Delete(strSource)

      ' Compacts from the temporary copy into the original path. Engine Type=5 selects the Jet 4.0
      ' file format.
      Dim objJet As New JRO.JetEngine
      'tmp1.mdb
      objJet.CompactDatabase("Provider=Microsoft.Jet.OLEDB.4.0;" _
          & "Data Source= " & strDestination, "Provider=Microsoft.Jet.OLEDB.4.0;" _
          & "Data Source=" & strSource _
          & ";Jet OLEDB:Engine Type=5")

      ' Deletes the temporary copy only after the compact has rebuilt the original file.
      System.IO.File.Delete(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\easyInfo\tmp1.mdb")

    Catch ex As Exception
      Console.WriteLine(ex.ToString, "Error")
      Console.WriteLine("---------------------")
      errLogFile.WriteLineAsync(ex.ToString)
    End Try
    ' The shared connection closed above is opened again, so the program goes on working.
    dbInit()
  End Sub

  ''' <summary>
  ''' One handler serves all 28 boxes. Chr turns each box's Tag into the symbol character, and
  ''' Remove drops only the first matching entry.
  ''' </summary>
  Private Sub c1_CheckStateChanged(sender As Object, e As EventArgs) Handles c1.CheckStateChanged, c2.CheckStateChanged, c3.CheckStateChanged, c4.CheckStateChanged, c5.CheckStateChanged, c6.CheckStateChanged, c7.CheckStateChanged, c8.CheckStateChanged, c9.CheckStateChanged, c10.CheckStateChanged, c11.CheckStateChanged, c12.CheckStateChanged, c13.CheckStateChanged, c14.CheckStateChanged, c15.CheckStateChanged, c16.CheckStateChanged, c17.CheckStateChanged, c18.CheckStateChanged, c19.CheckStateChanged, c20.CheckStateChanged, c21.CheckStateChanged, c22.CheckStateChanged, c23.CheckStateChanged, c24.CheckStateChanged, c25.CheckStateChanged, c26.CheckStateChanged, c27.CheckStateChanged, c28.CheckStateChanged
    If CType(sender, CheckBox).Checked Then
      lSymbols.Add(Chr(sender.tag))
    Else
      lSymbols.Remove(Chr(sender.tag))
    End If
  End Sub

  ''' <summary>
  ''' Joins the symbols with ", " and then cuts the final two characters. For example, the list X, Y
  ''' becomes "X, Y, " and then "X, Y".
  ''' </summary>
  Private Sub writeSymbolsLabel()
    lblSymbols.Text = ""
    For L As Integer = 0 To lSymbols.Count - 1
      lblSymbols.Text &= lSymbols(L).ToString & ", "
    Next
    lblSymbols.Text = Mid(lblSymbols.Text, 1, Len(lblSymbols.Text) - 2)
  End Sub

  Private Sub btnApply_ControlAdded(sender As Object, e As ControlEventArgs) Handles btnApply.ControlAdded

  End Sub
End Class
