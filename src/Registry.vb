''' <summary>
''' Reads a product's purchase link from the Windows registry through declared Win32 functions.
''' regGetBuyURL builds a subkey path from the publisher, application name and version, then opens
''' it under HKEY_LOCAL_MACHINE and, if that fails, under HKEY_CURRENT_USER. It then reads the
''' BuyURL value into a fixed buffer and closes the key.
''' </summary>
Module Registry
    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Long, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Long) As Long
    Public Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Long, ByVal lpSubKey As String, ByVal ulOptions As Long, ByVal samDesired As Long, ByVal phkResult As Long) As Long
    Public Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Long, ByVal lpValueName As String, ByVal lpReserved As Long, ByVal lpType As Long, ByVal lpData As VariantType, ByVal lpcbData As Long) As Long
    Public Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Long) As Long

    Public Const HKEY_LOCAL_MACHINE = &H80000002
    Public Const HKEY_CURRENT_USER = &H80000001
    Public Const KEY_READ = &H20019

    Public Function regGetBuyURL(ByVal publisher As String, ByVal appName As String, ByVal appVer As String) As String
        Dim retVal, regKeyHandle, i As Long
        Dim regKey As Object
        Dim lengthBfr As Long
        regKey = "SOFTWARE\Digital River\SoftwarePassport\" & publisher & "\" & appName & "\" & appVer
        ' A nonzero return means the open failed, so the same path is then tried in the per-user
        ' hive.
        retVal = RegOpenKeyEx(HKEY_LOCAL_MACHINE, regKey, 0, KEY_READ, regKeyHandle)
        If retVal <> 0 Then retVal = RegOpenKeyEx(HKEY_CURRENT_USER, regKey, 0, KEY_READ, regKeyHandle)
        If retVal = 0 Then
            ' Holds 1024 spaces and passes that capacity in lengthBfr, so the registry call knows
            ' how much room the buffer has.
            regGetBuyURL = Space$(1024)
            lengthBfr = 1024
            retVal = RegQueryValueEx(regKeyHandle,
            "BuyURL", 0, i, CInt(regGetBuyURL), lengthBfr)
            If retVal = 0 Then
                ' Drops the final counted character, the terminating null of a registry string.
                ' For example, a lengthBfr of 21 keeps 20 characters.
                regGetBuyURL = Left$(regGetBuyURL, lengthBfr - 1)
            Else
                regGetBuyURL = ""
            End If
            ' The key is closed only on the branch where it was opened.
            retVal = RegCloseKey(regKeyHandle)
        End If
    End Function
End Module
