Imports System.Net.NetworkInformation

Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Without an assembly title attribute the assembly name is shown.
            If My.Application.Info.Title <> "" Then
                lblTitle.Text = My.Application.Info.Title
            Else
                lblTitle.Text = My.Application.Info.AssemblyName
            End If
            Me.Text = "About " & lblTitle.Text
            lblVersion.Text = "Version " & My.Application.Info.Version.ToString
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' An id of this computer for file names: the machine name and the address of the first
    ''' network card that has one, letters and digits only, for example "PC01-001A2B3C4D5E".
    ''' </summary>
    Public Shared Function GetComputerID() As String
        Dim tMac As String = ""
        Try
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                tMac = nic.GetPhysicalAddress().ToString
                If tMac <> "" Then Exit For
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
        End Try
        Return New String(Environment.MachineName.Where(Function(c) Char.IsLetterOrDigit(c)).ToArray()) & "-" & tMac
    End Function

End Class
