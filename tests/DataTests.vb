Imports braleLix
Imports braleLix.modDatabase
Imports braleLix.Tests.GroupNoteTests

''' <summary>
''' The data routines of modDatabase and Jet statements as the code sends them, run through the
''' program's own routines against the database its SQL script builds.
''' </summary>
<Collection("Program")>
Public Class DataTests

    <Fact>
    Public Sub DatabaseBuiltFromTheScriptGivesTheSeededSettingsAndAFirstFolder()
        Dim fresh As String = Path.Combine(Path.GetTempPath(), Unique("fresh"), "Easy Keep Lite.mdb")
        Run(Sub()
                Try
                    ' A missing database file is built from the script, as at the first start.
                    myConn.Close()
                    myConn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & fresh, "", "", -1)
                    getHotKey()
                    Assert.Equal("F8|F8|False|50|Microsoft Sans Serif|8|True|0|10|0|0|0|0|0|0|Black|1|1|0|Items",
                                 String.Join("|", {thotKey1, thotKey2, tPaste, maxClipItems, tFont, tFontSize, tShowToolTip, qBackup, nFavorites, bShowFavorites,
                                                   screenClipMode, qBiWeek, qHideArchives, iniSortParameter, iniSortDirection, rctColorName, rctBorder, tViewerHeight, CInt(tTreeSort), rootName}))
                    ' Every symbol box of the Passwords tab is ticked, "\" (92) included.
                    Assert.Contains("92", Split(tPasswordSymbols, ","))
                    Assert.Equal(28, Split(tPasswordSymbols, ",").Distinct().Count())

                    ' The first folder is not numbered 0 (the root), and the seeded category keeps it in joins.
                    newSubGroup(0, "it's new", 1)
                    Assert.Equal({"1", "it's new", "13", "0", "1", "0", "0"}, getDirTag(1))
                    getCounters()
                    Assert.Equal(2, lastDirID)
                Finally
                    myConn.Close()
                    dbInit()
                    getHotKey()
                    getCounters()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub AlarmDatesAndKeywordConcatenationRunAsTheCodeSendsThem()
        Dim groupID As Integer = AddGroup("Dir0", Unique("kw"))
        Dim noteID As Integer = AddNote("Dir" & groupID, Unique("kw"), "note")
        Run(Sub()
                ' The keyword list joins its keys with &, as at the start.
                f.loadKeyWords()
                Dim entries = f.cmbKeyWords.Items.Cast(Of modDirCombo.tDirEntries)()
                Assert.Contains("Dir" & groupID & "///13///0", entries.Select(Function(k) k.tID))
                Dim entry = entries.Single(Function(k) k.tID.StartsWith("Fil" & noteID & "///"))
                Assert.Equal("Fil" & noteID & "//////" & groupID, entry.tID)
                f.cmbKeyWords.SelectedItem = entry
                Assert.Equal("Fil" & noteID, f.trvMain.SelectedNode.Name)

                ' getNextAlarm compares with #today#: a passed alarm of today is skipped and one
                ' later today comes before tomorrow's.
                Dim later As Date = Now.AddSeconds(30)
                Exec("INSERT INTO APPOINTMENTS (tDate, tTime, filID, tAlarm) VALUES (?, ?, ?, -1)", Today, Now.AddMinutes(-5), noteID + 1000)
                Exec("INSERT INTO APPOINTMENTS (tDate, tTime, filID, tAlarm) VALUES (?, ?, ?, -1)", Today.AddDays(1), Today.AddDays(1).AddHours(9), noteID + 2000)
                Exec("INSERT INTO APPOINTMENTS (tDate, tTime, filID, tAlarm) VALUES (?, ?, ?, -1)", Today, later, noteID)
                getNextAlarm()
                Assert.Equal(noteID, alarmID)
                Assert.Equal(Today, alarmDate)
                Assert.Equal(later.ToString(), alarmTime.ToString())
            End Sub)
    End Sub

    ''' <summary>A statement of the test's own on the program's connection, values as parameters.</summary>
    Friend Shared Function Exec(sql As String, ParamArray values As Object()) As ADODB.Recordset
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = myConn
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmd.CommandText = sql
        For Each v As Object In values
            cmd.Parameters.Append(cmd.CreateParameter(Value:=v))
        Next
        Return cmd.Execute()
    End Function
End Class
