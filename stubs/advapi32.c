/* Stand-in for the Windows DLL advapi32.dll, which the program calls through three Declare
   functions to register the .shk extension in the registry. There is no Windows registry here:
   each call is accepted and does nothing, returning ERROR_SUCCESS (0). Built as libadvapi32.so
   beside ShockAnalyzer.exe, where Mono finds it for "advapi32.dll". */
int RegCreateKeyA(int hKey, const char *lpSubKey, int *phkResult) { *phkResult = 0; return 0; }
int RegSetValueA(int hKey, const char *lpSubKey, int dwType, const char *lpData, int cbData) { return 0; }
int RegDeleteKeyA(int hKey, const char *lpSubKey) { return 0; }
