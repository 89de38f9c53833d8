/* Stand-in for the two kernel32 functions that PL2260+ declares (frmMainMenu.vb), for running
   under Mono on Linux. GetUserDefaultLCID answers the locale of LANG; GetWindowsDirectoryA
   names the folder that stands for the Windows folder here. */
#include <stdlib.h>
#include <string.h>

static const struct { const char *lang; int lcid; } locales[] = {
    {"C", 1033}, {"POSIX", 1033}, {"en_US", 1033}, {"en_GB", 2057}, {"de_DE", 1031},
    {"fr_FR", 1036}, {"es_ES", 3082}, {"it_IT", 1040}, {"nl_NL", 1043}, {"ja_JP", 1041},
};

int GetUserDefaultLCID(void)
{
    const char *lang = getenv("LC_ALL");
    if (!lang || !*lang) lang = getenv("LANG");
    if (!lang || !*lang) lang = "C";
    for (size_t i = 0; i < sizeof locales / sizeof locales[0]; i++) {
        size_t n = strlen(locales[i].lang);
        if (strncmp(lang, locales[i].lang, n) == 0 && (lang[n] == 0 || lang[n] == '.' || lang[n] == '@'))
            return locales[i].lcid;
    }
    return 1024; /* LOCALE_USER_DEFAULT: a locale this table does not know */
}

int GetWindowsDirectoryA(char *buffer, int size)
{
    const char *dir = "/usr/share";
    int n = (int)strlen(dir);
    if (!buffer || size <= n) return n + 1;
    memcpy(buffer, dir, (size_t)n + 1);
    return n;
}
