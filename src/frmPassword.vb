Imports System.Security.Cryptography

Public Class frmPassword

    Private Sub frmPassword_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Load and Generate share one routine, so a password shows as soon as the form opens.
        generatePassword()
    End Sub

    Private Sub btnGenerate_Click(sender As Object, e As EventArgs) Handles btnGenerate.Click
        generatePassword()
    End Sub

    ''' <summary>
    ''' Picks nudLength characters from the letters, the digits and the symbols checked on the
    ''' Passwords tab of the options (tPasswordSymbols: character codes separated by commas).
    ''' </summary>
    Private Sub generatePassword()
        Try
            ' The 62 letters and digits are always in the pool; symbols are added after them.
            Dim tChars As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
            Dim tPassword As String = ""
            ' Four bytes, so each draw is one UInt32.
            Dim tBytes(3) As Byte
            ' Entries that are not character codes are left out.
            For Each tCode As String In Split(tPasswordSymbols, ",")
                ' IsNumeric also drops blank entries, so an empty tPasswordSymbols adds nothing.
                If IsNumeric(tCode) Then tChars &= ChrW(CInt(tCode))
            Next
            Using rng As New RNGCryptoServiceProvider
                ' A length of 0 runs no draws and shows an empty password.
                For i As Integer = 1 To CInt(nudLength.Value)
                    rng.GetBytes(tBytes)
                    ' Each draw picks the character at the value mod the pool size: with 62
                    ' characters, 125 gives index 1, "b".
                    tPassword &= tChars(CInt(BitConverter.ToUInt32(tBytes, 0) Mod CUInt(tChars.Length)))
                Next
            End Using
            txtPassword.Text = tPassword
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        Try
            ' SetText throws on an empty string; the exception is logged and nothing is copied.
            Clipboard.SetText(txtPassword.Text)
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
