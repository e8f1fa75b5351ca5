' Stand-in for the Windows Mobile device's owner information. The device kept the owner's name in
' HKEY_CURRENT_USER\ControlPanel\Owner; Linux has no such key, so this puts a name there (from the
' AUTOFILE_OWNER environment variable, else the login name) when none is set. The start command
' runs it before AutoFile.
Imports Microsoft.Win32

Module OwnerName
    Private Const OwnerKey As String = "HKEY_CURRENT_USER\ControlPanel\Owner"

    Sub Main()
        If CStr(Registry.GetValue(OwnerKey, "Name", "")) = "" Then
            Dim name As String = Environment.GetEnvironmentVariable("AUTOFILE_OWNER")
            If String.IsNullOrEmpty(name) Then name = Environment.UserName
            Registry.SetValue(OwnerKey, "Name", name)
        End If
    End Sub
End Module
