/* Stand-in for the Windows shell's shfolder.dll, which can't be had here: SHGetFolderPathA alone,
 * built as libshfolder.so beside SiSNET.exe. Each CSIDL that modShell names maps to this machine's
 * folder for it (My Documents is $HOME). */
#include <errno.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>

#define S_OK 0
#define S_FALSE 1
#define E_INVALIDARG ((int)0x80070057)
#define CSIDL_FLAG_CREATE 0x8000
#define MAX_PATH 260

static int make_folder(char *path)
{
    for (char *p = path + 1; *p; p++) {
        if (*p == '/') {
            *p = 0;
            int failed = mkdir(path, 0755) != 0 && errno != EEXIST;
            *p = '/';
            if (failed)
                return -1;
        }
    }
    return mkdir(path, 0755) != 0 && errno != EEXIST ? -1 : 0;
}

int SHGetFolderPathA(int hwndOwner, int nFolder, int hToken, int dwFlags, char *pszPath)
{
    char folder[MAX_PATH];
    const char *home = getenv("HOME");
    struct stat st;

    switch (nFolder & 0xFF) {
    case 0x05: /* CSIDL_PERSONAL */
        snprintf(folder, sizeof folder, "%s", home);
        break;
    case 0x1A: /* CSIDL_APPDATA */
        snprintf(folder, sizeof folder, "%s/.config", home);
        break;
    case 0x23: /* CSIDL_COMMON_APPDATA */
        snprintf(folder, sizeof folder, "/var/lib");
        break;
    case 0x26: /* CSIDL_PROGRAM_FILES */
        snprintf(folder, sizeof folder, "/opt");
        break;
    default:
        return E_INVALIDARG;
    }
    if ((nFolder & CSIDL_FLAG_CREATE) && stat(folder, &st) != 0 && make_folder(folder) != 0)
        return S_FALSE;
    if (stat(folder, &st) != 0 || !S_ISDIR(st.st_mode))
        return S_FALSE;
    snprintf(pszPath, MAX_PATH, "%s", folder);
    return S_OK;
}
