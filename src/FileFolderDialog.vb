''' <summary>
''' Picks a file or a folder with an open-file dialog. Leaving the file name as the placeholder
''' "Folder Selection." picks the folder the dialog is showing.
''' </summary>
Public Class FileFolderDialog

    Private Const folderPlaceholder As String = "Folder Selection."

    ''' <summary>
    ''' The chosen file or folder; empty when the dialog was cancelled.
    ''' </summary>
    Public Property SelectedPath As String = ""

    Public Function ShowDialog() As DialogResult
        Using dlg As New OpenFileDialog
            dlg.ValidateNames = False
            dlg.CheckFileExists = False
            dlg.FileName = folderPlaceholder
            ShowDialog = dlg.ShowDialog()
            If ShowDialog = DialogResult.OK Then
                ' Windows drops the trailing dot of the placeholder.
                If IO.Path.GetFileName(dlg.FileName).TrimEnd("."c) = folderPlaceholder.TrimEnd("."c) Then
                    SelectedPath = IO.Path.GetDirectoryName(dlg.FileName)
                Else
                    SelectedPath = dlg.FileName
                End If
            End If
        End Using
    End Function

End Class
