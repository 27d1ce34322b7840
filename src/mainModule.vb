'MAIN 
'Module containing Main function. This is a StartUp Object
'in app properties.
Module mainModule

    ''' <summary>
    ''' The return value is the process exit code: 0 to continue, 1 when start-up is refused or
    ''' fails.
    ''' </summary>
    Public Function Main() As Integer
        Try
            'Checks the license of the program

            Dim ntExit As Integer = 0
            Dim frmMain As frmTree = frmTree
            Dim license As Integer = 0

            'Call this before anything else
            license = modLicense.checkLicense()
            If license = 0 Then

                ntExit = 1
            Else
                ' A result of -1 goes to the trial check. An expired trial shows the license
                ' message, then exits with 1.
                If license = -1 Then

                    If modLicense.isTrial Then
                        ntExit = 0
                    Else
                        tMessagetype = tMessages.license
                        frmMessage.ShowDialog()
                        ntExit = 1
                    End If
                Else
                    If license = 1 Then
                        ' A licensed run sets the trial counter to -1 instead of counting uses.
                        modLicense.tUses = -1
                        ntExit = 0
                    End If
                End If
            End If

            ' Start-up passed: run the main window, the frmTree instance checkLicense prepared.
            If ntExit = 0 Then My.Application.Run(Environment.GetCommandLineArgs())

            Return ntExit
        Catch ex As Exception
            Main = 1
            Console.WriteLine("Error: " & ex.ToString)
            Console.WriteLine("---------------------")
        End Try

    End Function

End Module
