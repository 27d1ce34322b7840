' Adds up the sizes of the files directly inside one folder, not its subfolders, and returns the
' total in mebibytes rounded to two decimals, or 0 if anything fails.
Imports System.IO
Module modFolderSize
    Public Function getFolderSize(ByVal tDirectory As String) As Double
        Dim tDirectorySize As Double = 0, tFile As FileInfo
        Dim tBytes As Double
        Try
            Dim DirInfo As New DirectoryInfo(tDirectory)
            For Each tFile In DirInfo.GetFiles

                    tBytes = tBytes + tFile.Length


            Next
            ' For example, 3,670,016 bytes / 1,048,576 gives 3.5.
            tDirectorySize = Math.Round(tBytes / 1024 ^ 2, 2)

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
        Return tDirectorySize
    End Function
End Module
