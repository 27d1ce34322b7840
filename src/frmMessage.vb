''' <summary>
''' Fills a message dialog's caption and text for one of three cases, chosen by the shared
''' tMessagetype, which the caller must set before showing the form.
''' </summary>
Public Class frmMessage

    ''' <summary>
    ''' The text follows tMessagetype, which the caller sets before ShowDialog.
    ''' </summary>
    Private Sub frmMessage_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' A value outside the three cases leaves the designer's caption and text.
            Select Case tMessagetype
                Case tMessages.license
                    Me.Text = "Trial Expired"
                    ' Two vbCrLf in a row put a blank line between the two parts of each message.
                    lblMessage.Text = "The trial period has ended." & vbCrLf & vbCrLf &
                        "Register the program to go on using it. The program will now close."
                Case tMessages.screenCapture
                    Me.Text = "Screen Capture"
                    lblMessage.Text = "Drag a corner of the frame to move it and drag its sides to resize it; the arrow keys move it one pixel at a time." & vbCrLf & vbCrLf &
                        "Right-click the frame for the menu: Capture (Alt+C) keeps the area inside the frame, Cancel or Esc closes without a capture. The menu also sets the frame color."
                Case tMessages.fileName
                    Me.Text = "File Name"
                    ' The doubled quote inside the literal shows as a single quote in the list of
                    ' characters.
                    lblMessage.Text = "The file name is not valid." & vbCrLf & vbCrLf &
                        "A file name cannot be empty or contain any of these characters: \ / : * ? "" < > |"
            End Select
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

End Class
