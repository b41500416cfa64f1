/* Stand-in for shell32.dll's SHGetFolderPathA, built into libshell32.so beside torroTec.exe:
   the common application data folder (CSIDL_COMMON_APPDATA) is the folder named by the
   environment variable ProgramData. Any other folder, or no ProgramData, fails. */
#include <stdlib.h>
#include <string.h>

#define CSIDL_COMMON_APPDATA 0x23
#define MAX_PATH 260
#define E_FAIL 0x80004005

int SHGetFolderPathA(int hwndOwner, int nFolder, int hToken, int dwFlags, char *pszPath)
{
    const char *folder = getenv("ProgramData");
    if (nFolder != CSIDL_COMMON_APPDATA || folder == NULL || strlen(folder) >= MAX_PATH)
        return (int)E_FAIL;
    strcpy(pszPath, folder);
    return 0;
}
