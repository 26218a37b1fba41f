/* Stand-in for kernel32's GetVersionExA, which frmAbout.myGetOS calls: under Mono it is loaded
 * as libkernel32.so from the program's folder. It fills OSVERSIONINFOA from uname: the kernel's
 * major, minor and build numbers, platform id 0 (not a Windows platform) and the kernel's
 * version text as the CSD string. */
#include <stdio.h>
#include <string.h>
#include <sys/utsname.h>

typedef struct {
    int dwOSVersionInfoSize, dwMajorVersion, dwMinorVersion, dwBuildNumber, dwPlatformId;
    char szCSDVersion[128];
} OSVERSIONINFOA;

int GetVersionExA(OSVERSIONINFOA *info)
{
    struct utsname name;
    if (uname(&name) != 0)
        return 0;
    info->dwMajorVersion = info->dwMinorVersion = info->dwBuildNumber = 0;
    sscanf(name.release, "%d.%d.%d", &info->dwMajorVersion, &info->dwMinorVersion, &info->dwBuildNumber);
    info->dwPlatformId = 0;
    snprintf(info->szCSDVersion, sizeof info->szCSDVersion, "%s", name.version);
    return 1;
}
