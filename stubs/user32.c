/*
 * Stand-in for the Windows desktop's User32.dll, built as libUser32.so beside 壁CHAN.exe.
 * It holds only the four calls that 壁CHAN declares. There is no desktop here: it keeps what it is
 * told (the system colours, the wallpaper path, which SPI_GETDESKWALLPAPER gives back) and writes
 * a line to standard error for each colour call and each wallpaper set, so a run shows what the
 * desktop was told.
 */
#include <stdio.h>

#define COLOR_COUNT 31
#define SPI_SETDESKWALLPAPER 20
#define SPI_GETDESKWALLPAPER 0x0073

static int sys_colors[COLOR_COUNT];
static char wallpaper[4096];

int SetSysColors(int cElements, const int *lpaElements, const int *lpaRgbValues)
{
    for (int i = 0; i < cElements; i++) {
        if (lpaElements[i] < 0 || lpaElements[i] >= COLOR_COUNT)
            return 0;
        sys_colors[lpaElements[i]] = lpaRgbValues[i];
        fprintf(stderr, "User32: SetSysColors %d = %06X\n", lpaElements[i], lpaRgbValues[i]);
    }
    return 1;
}

int GetSysColor(int nIndex)
{
    int value = (nIndex >= 0 && nIndex < COLOR_COUNT) ? sys_colors[nIndex] : 0;
    fprintf(stderr, "User32: GetSysColor %d = %06X\n", nIndex, value);
    return value;
}

/* A supported index has a brush, which here is the colour's own slot; another index has none. */
void *GetSysColorBrush(int nIndex)
{
    return (nIndex >= 0 && nIndex < COLOR_COUNT) ? &sys_colors[nIndex] : NULL;
}

int SystemParametersInfoA(int uiAction, int uiParam, char *pvParam, int fWinIni)
{
    if (uiAction == SPI_GETDESKWALLPAPER) {
        snprintf(pvParam, uiParam, "%s", wallpaper);
        return 1;
    }
    if (uiAction != SPI_SETDESKWALLPAPER)
        return 0;
    snprintf(wallpaper, sizeof wallpaper, "%s", pvParam ? pvParam : "");
    fprintf(stderr, "User32: SystemParametersInfoA SPI_SETDESKWALLPAPER \"%s\" (flags %d)\n", wallpaper, fWinIni);
    return 1;
}
