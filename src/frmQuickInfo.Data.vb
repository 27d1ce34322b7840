' Shows a grid of 25 buttons whose captions, colours, fonts and linked Fils records are kept in
' one QuickInfo row chosen by tQuickForm, along with grid size and window bounds. On load,
' loadValues reads that row, puts each button's Fils record into its Tag through getButtonData,
' and rebuilds its look from a Chr(187)-separated Custom string. The grid is then laid out and the
' window pinned topmost. updateQuickInfoDB writes the same fields back in the same format, using
' getSplit to take the record ID from each Tag. Database calls share myCmd, and most methods log
' exceptions to the console and errLogFile instead of raising them.
Imports ADODB
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Partial Public Class frmQuickInfo
    Inherits System.Windows.Forms.Form

    'Form Variables

    'API Calls to this programme

    Private Sub makeOnTop()
        ' With SWP_NOSIZE and SWP_NOMOVE only the z-order is touched, so the bounds from
        ' loadValues stay as they are.
        SetWindowPos(Me.Handle, HWND_TOPMOST, 0, 0, 0, 0, SWP_NOSIZE Or SWP_NOMOVE)
        Me.TopMost = True
    End Sub

    Private Sub updateQuickInfoDB()
        Try
            Dim tSQLStr1 As String = "UPDATE QuickInfo SET "

            Dim theName As String
            Dim tButton As Button

            For i = 1 To 25
                ' Find is told not to search nested controls, so Button1 to Button25 must be
                ' direct children of TableLayoutPanel1. A missing one makes (0) throw, which skips
                ' every later slot and the bounds update.
                tButton = CType(TableLayoutPanel1.Controls.Find("Button" & i, False)(0), Button)
                ' Fields are joined in the order loadValues reads them back as entries 0 to 5:
                ' caption, back ARGB, fore ARGB, font name, size, style.
                theName = tButton.Text & Chr(187) & tButton.BackColor.ToArgb & Chr(187) & _
                tButton.ForeColor.ToArgb & Chr(187) & tButton.Font.Name & Chr(187) & tButton.Font.Size & Chr(187) & tButton.Font.Style
                ' Entry 0 of the Tag is the filID from getButtonData, so a slot with no record
                ' saves 0. Single quotes are doubled so the caption stays inside the SQL literal.
                tSQLStr1 = "UPDATE QuickInfo SET Slot" & i & "ID = " & CInt(getSplit(CStr(tButton.Tag), 0)) & ", Custom" & i & " = " & _
                    "'" & Replace(theName, "'", "''") & "' WHERE (QuickInfo.ID = " & tQuickForm & ")"
                Console.WriteLine(tSQLStr1)
                myCmd.CommandText = tSQLStr1
                myRst = myCmd.Execute()
            Next
            ' These bounds and grid sizes are what loadValues restores on the next open.
            tSQLStr1 = "UPDATE QuickInfo SET tCols = " & tCols & ", tRows = " & tRows & ", tTop = " & Me.Top & ", " & _
                "tLeft = " & Me.Left & ", tHeight = " & Me.Height & ", tWidth = " & Me.Width & " WHERE (QuickInfo.ID = " & tQuickForm & ")"
            myCmd.CommandText = tSQLStr1
            myRst = myCmd.Execute()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    Private Sub frmQuickInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' With AutoClose off, the customize drop-down stays open until code closes it.
            mnaCustomize.DropDown.AutoClose = False
            ' loadValues runs first, so tCols, tRows and the buttons are filled before the
            ' grid-setup calls.
            loadValues()
            SetCols()
            SetRows()
            Call setPanelRows()
            Call setPanelCols()
            Call makeOnTop()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the five Fils columns joined by Chr(187). If no row matches, it returns five zeros,
    ''' so the slot ID reads back as 0. After an exception it returns Nothing.
    ''' </summary>
    Private Function getButtonData(ByVal tID As Integer)
        Try
            Dim tSQLStr As String = "SELECT filID, ParentID, filLabel, filValue, itemType FROM Fils WHERE filID = " & tID
            myCmd.CommandText = tSQLStr
            myRst1 = myCmd.Execute

            If myRst1.EOF = False Then
                Return myRst1.Fields("filID").Value & Chr(187) & myRst1.Fields(1).Value & Chr(187) & myRst1.Fields(2).Value & Chr(187) & myRst1.Fields(3).Value & Chr(187) & myRst1.Fields(4).Value
            Else
                Return "0" & Chr(187) & "0" & Chr(187) & "0" & Chr(187) & "0" & Chr(187) & "0"
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Function
    Private Sub loadValues()
        Try

            Dim tSQLStr As String = "SELECT * FROM QuickInfo WHERE ID = " & tQuickForm
            myCmd.CommandText = tSQLStr
            myRst = myCmd.Execute

            ' The form name is taken by position, as the row's second column.
            formName = myRst.Fields(1).Value
            tCols = CInt(myRst.Fields("tCols").Value)
            tRows = CInt(myRst.Fields("tRows").Value)

            Dim tButton As Button
            Dim theFontSize As Integer
            Dim theFontStyle As FontStyle
            Dim theFont As Font

            For i = 1 To 25
                tButton = CType(TableLayoutPanel1.Controls.Find("Button" & i, False)(0), Button)
                tButton.Tag = getButtonData(CInt(myRst.Fields("Slot" & i & "ID").Value))
                ' Split keeps at most 6 fields, empty ones in their place. Entries 4 and 5 are read as
                ' font size and style, and entry 3 as the font name; any that are missing fall
                ' back below.
                Dim tArray() As String = myRst.Fields("Custom" & i).Value.ToString().Split({Chr(187)}, 6, StringSplitOptions.None)

                tButton.Text = tArray(0)
                ' This reverses ToArgb from the save. For example, -16777216 gives opaque black.
                tButton.BackColor = Color.FromArgb(CInt(tArray(1)))
                tButton.ForeColor = Color.FromArgb(CInt(tArray(2)))
                ' A missing entry, or a size under 8 such as 6, becomes 10.
                Try : theFontSize = CInt(tArray(4)) : If theFontSize < 8 Then theFontSize = 10
                Catch ex As IndexOutOfRangeException : theFontSize = 10 : End Try
                ' The style is a flag value. For example, 3 is Bold Or Italic.
                Try : theFontStyle = CInt(tArray(5))
                Catch ex As IndexOutOfRangeException : theFontStyle = FontStyle.Regular : End Try
                ' A Custom string with fewer than four fields falls back to Arial.
                Try : theFont = New Font(tArray(3), theFontSize, theFontStyle)
                Catch ex As IndexOutOfRangeException : theFont = New Font("Arial", theFontSize, theFontStyle) : End Try
                tButton.Font = theFont
            Next

            ' Bounds are set after the buttons, and makeOnTop later changes only the z-order.
            Me.Top = CInt(myRst.Fields("tTop").Value)
            Me.Left = CInt(myRst.Fields("tLeft").Value)
            Me.Height = CInt(myRst.Fields("tHeight").Value)
            Me.Width = CInt(myRst.Fields("tWidth").Value)

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' For a Tag of "12»3»A»B»1", index 0 gives "12". An index past the last field is caught and
    ''' gives "".
    ''' </summary>
    Function getSplit(tTag As String, ByVal tIndex As Integer) As String
        Try
            Dim tDeliminator As Char = Chr(187)
            Return Split(tTag, tDeliminator)(tIndex)
        Catch ex As Exception
            getSplit = ""
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Function

    Private Sub frmQuickInfo_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Try
            frmTree.unCheckAll()
            ' Only a resize writes the width and height, to the shared Options row 1, not to this
            ' QuickInfo row.
            If resized = True Then
                Dim tSQLStr As String = "UPDATE Options SET qFormW = " & Me.Width & " , qFormH = " & Me.Height & " WHERE (Options.ID = 1)"
                myCmd.CommandText = tSQLStr
                myRst = myCmd.Execute()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

End Class
