''' <summary>
''' Shows the add-on menu items of frmTree at start-up according to registry values, and keeps a
''' trial-use counter in the registry. The counter is not stored as a number but as one of six fixed
''' code strings: tUsesToCode and CodetotUses convert between the two, and isTrial reads the code,
''' moves it on by one and writes it back, leaving the count in the shared tUses field. Main calls
''' checkLicense first and isTrial only when checkLicense returns -1.
''' </summary>
Module modLicense
    ''' <summary>
    ''' isTrial sets this to the current trial count, and Main sets it to -1 when checkLicense
    ''' returns 1.
    ''' </summary>
    Public tUses As Integer

    'from registry
    Public Function checkLicense() As Integer
        Try
            checkLicense = 0
            Dim tLicense As New LicenseKey
            ' Each of the four settings turns on one menu item. Any non-empty value counts, and
            ' its content is not checked. The shared separator is shown if any of them is set.
            If Len(GetSetting("Easy Keep", "ERP", "tLicense1", "")) > 0 Then
                frmTree.mnuFastForms.Visible = True
                frmTree.sepAddons.Visible = True
            End If
            If Len(GetSetting("Easy Keep", "ERP", "tLicense2", "")) > 0 Then
                frmTree.mnuScreenCapture.Visible = True
                frmTree.sepAddons.Visible = True
            End If
            If Len(GetSetting("Easy Keep", "ERP", "tLicense3", "")) > 0 Then
                frmTree.mnuPasswordGenerator.Visible = True
                frmTree.sepAddons.Visible = True
            End If
            If Len(GetSetting("Easy Keep", "ERP", "tLicense4", "")) > 0 Then
                frmTree.mnuClipboard.Visible = True
                frmTree.sepAddons.Visible = True
            End If
            ' Reached once all four reads succeed, so 1 is returned even when none are set.
            checkLicense = 1

        Catch ex As Exception
            ' Main has no branch for -2, so its exit code stays 0 and the application still runs.
            checkLicense = -2
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Function

    Private Sub firstRun()
        Try
            ' Seeds the counter with the code for one use.
            SaveSetting("Easy Keep", "ERP", "tHDD", tUsesToCode(1))
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    Private Function tUsesToCode(ByVal tUses As Integer) As String

        Try
            ' The code for 1 is the default, so a count outside 1 to 6, such as 0 or 7, is written
            ' as the code for 1.
            Dim tCode As String = "SKDFJRJDIOEJA"
            Select Case tUses
                Case 1
                    tCode = "SKDFJRJDIOEJA"
                Case 2
                    tCode = "SKSKFDEIUHFKB"
                Case 3
                    tCode = "SDLFSFJFJFJDC"
                Case 4
                    tCode = "DFGOUGFOGDOGD"
                Case 5
                    tCode = "OJEOUGKGDJDFE"
                Case 6
                    tCode = "DFOLGFOOGJGPF"


            End Select

            Return tCode
        Catch ex As Exception
            tUsesToCode = "ERROR"
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Function

    Private Function CodetotUses(ByVal tCode As String) As Integer
        Try
            ' Any string not in the table, the empty string included, maps to 1.
            CodetotUses = 1
            Select Case tCode
                Case "SKDFJRJDIOEJA"
                    CodetotUses = 1
                Case "SKSKFDEIUHFKB"
                    CodetotUses = 2
                Case "SDLFSFJFJFJDC"
                    CodetotUses = 3
                Case "DFGOUGFOGDOGD"
                    CodetotUses = 4
                Case "OJEOUGKGDJDFE"
                    CodetotUses = 5
                Case "DFOLGFOOGJGPF"
                    CodetotUses = 6


            End Select
        Catch ex As Exception
            CodetotUses = 0
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Function

    Public Function isTrial() As Boolean
        Dim tCode As String = ""
        isTrial = True

        Try
            isTrial = True
            tCode = GetSetting("Easy Keep", "ERP", "tHDD", "")
            ' The code is turned into a count and stored back in tCode as text. For example, the
            ' code for 3 gives "3", and tUses becomes 3.
            tCode = CodetotUses(tCode)
            If tCode = "" Then
                firstRun()
                tUses = 1
            Else
                tUses = CInt(tCode)
            End If

            ' Trace: with no setting the count reads as 1, and the code for 2 is written. Counts 2
            ' to 5 each write the next code and return True. The count of 6 returns False and
            ' writes nothing. So isTrial returns True five times, then False.
            If tUses > 5 Then
                isTrial = False
            Else
                SaveSetting("Easy Keep", "ERP", "tHDD", tUsesToCode(tUses + 1))
            End If
        Catch ex As Exception
            ' On an error the run is not treated as a trial, so Main shows the license message and
            ' returns 1.
            isTrial = False
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Function


End Module
