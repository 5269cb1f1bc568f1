/* Stand-in for the Windows registry (advapi32.dll), which these machines lack.
   Registry.vb calls these three functions for the BuyURL value that the billing
   service would have written; that service is not installed here, so every key
   is answered as not existing (ERROR_FILE_NOT_FOUND) and the program goes on to
   its built-in purchase address. Built as libadvapi32.so, found by Mono through
   LD_LIBRARY_PATH. */
#define ERROR_FILE_NOT_FOUND 2

long RegOpenKeyExA(long hKey, const char *lpSubKey, long ulOptions, long samDesired, long phkResult)
{
    return ERROR_FILE_NOT_FOUND;
}

long RegQueryValueExA(long hKey, const char *lpValueName, long lpReserved, long lpType, long lpData, long lpcbData)
{
    return ERROR_FILE_NOT_FOUND;
}

long RegCloseKey(long hKey)
{
    return 0;
}
