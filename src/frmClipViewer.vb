Imports System.IO

Public Class frmClipViewer

    ''' <summary>
    ''' Set by the caller before ShowDialog: tType "Text" or "Bitmap", the record id, and the text
    ''' or the image file path.
    ''' </summary>
    Public tType As String
    Public tID As Integer
    Public tValue As String

    Private Sub frmClipViewer_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' The form is reused for each ShowDialog, so the previous image is released first.
            If picValue.Image IsNot Nothing Then picValue.Image.Dispose()
            picValue.Image = Nothing
            txtValue.Text = ""
            If tType = "Bitmap" Then
                txtValue.Visible = False
                picValue.Visible = True
                ' The image is copied out of a stream so the file is not kept locked; GDI+ here does
                ' not read "\" as a separator, so the path is converted first.
                Using fs As New FileStream(tValue.Replace("\", Path.DirectorySeparatorChar), FileMode.Open, FileAccess.Read)
                    Using tImage As Image = Image.FromStream(fs)
                        picValue.Image = New Bitmap(tImage)
                    End Using
                End Using
            Else
                picValue.Visible = False
                txtValue.Visible = True
                txtValue.Text = tValue
                txtValue.SelectionStart = 0
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

End Class
