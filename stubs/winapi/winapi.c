/* Stands in for the Windows DLLs the shared library calls through DllImport: user32.dll (SetWindowRgn),
   gdi32.dll (CreateRoundRectRgn) and hhctrl.ocx (HtmlHelp). Recursos.dll.config maps them here.
   Windows have no regions under Mono, so the region calls only hand out handles and report success;
   HtmlHelp tells which help file and topic were asked for, on stderr and in HtmlHelp.log beside this library. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>

static intptr_t ultimaRegion;

intptr_t CreateRoundRectRgn(int x1, int y1, int x2, int y2, int w, int h)
{
    return ++ultimaRegion;
}

int SetWindowRgn(intptr_t hWnd, intptr_t hRgn, int redraw)
{
    return 1;
}

intptr_t HtmlHelp(intptr_t hwnd, const char *archivo, unsigned int comando, uintptr_t datos)
{
    Dl_info info;
    char ruta[4096];
    FILE *log;

    fprintf(stderr, "HtmlHelp: %s (comando %u, tema %lu)\n", archivo, comando, (unsigned long)datos);
    dladdr((void *)HtmlHelp, &info);
    snprintf(ruta, sizeof ruta, "%s", info.dli_fname);
    strcpy(strrchr(ruta, '/') ? strrchr(ruta, '/') + 1 : ruta, "HtmlHelp.log");
    log = fopen(ruta, "a");
    if (log) {
        fprintf(log, "%s\t%u\t%lu\n", archivo, comando, (unsigned long)datos);
        fclose(log);
    }
    return hwnd;
}
