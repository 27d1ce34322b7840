''' <summary>
''' Created by checkLicense; it has no members.
''' </summary>
Public Class LicenseKey
End Class
