/*
 * Stand-in for the Windows DLLs AllPrint calls (shell32, winspool), for running off Windows; the
 * dllmap in AllPrint.exe.config sends them here. Printers come from CUPS (lpstat, lpoptions).
 * Property sheets are a device's UI: these print one line saying what was asked.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define SE_ERR_NOASSOC 31
#define ERROR_INSUFFICIENT_BUFFER 122
#define ERROR_INVALID_PRINTER_NAME 1801

/* shell32 FindExecutableA: the program for the file's extension, from the association list beside
   this library ("EXTENSION PROGRAM" lines, PROGRAM relative to the list's folder). */
int FindExecutableA(const char *file, const char *directory, char *result)
{
    Dl_info info;
    char folder[4096], path[4200], line[1024], ext[64], prog[900];
    const char *dot = strrchr(file, '.');
    int found = 0;
    FILE *list;

    result[0] = '\0';
    if (dot == NULL || strpbrk(dot, "/\\") != NULL || !dladdr((void *)FindExecutableA, &info))
        return SE_ERR_NOASSOC;
    snprintf(folder, sizeof folder, "%s", info.dli_fname);
    *(strrchr(folder, '/') ? strrchr(folder, '/') + 1 : folder) = '\0';
    snprintf(path, sizeof path, "%sassociations", folder);
    if ((list = fopen(path, "r")) == NULL)
        return SE_ERR_NOASSOC;
    while (!found && fgets(line, sizeof line, list))
        if (sscanf(line, "%63s %899s", ext, prog) == 2 && strcasecmp(ext, dot) == 0) {
            snprintf(result, 260, "%s%s", folder, prog);
            found = 1;
        }
    fclose(list);
    return found ? 42 : SE_ERR_NOASSOC;
}

/* shell32 SHObjectProperties */
int SHObjectProperties(void *hwnd, int type, const char *name, const char *page)
{
    printf("Properties: %s\n", name);
    fflush(stdout);
    return 1;
}

typedef struct {
    char *name, *port, *driver;
} printer_t;

/* The text after "key" in the output of a CUPS command about printer name, up to the line end. */
static char *cups_value(const char *command, const char *name, const char *key)
{
    char cmd[1024], line[2048], *value = NULL, *at;
    FILE *out;

    snprintf(cmd, sizeof cmd, "%s '%s' 2>/dev/null", command, name);
    if ((out = popen(cmd, "r")) == NULL)
        return NULL;
    while (value == NULL && fgets(line, sizeof line, out))
        if ((at = strstr(line, key)) != NULL) {
            at += strlen(key);
            at[strcspn(at, key[strlen(key) - 1] == '\'' ? "'\n" : "\n")] = '\0';
            value = strdup(at);
        }
    pclose(out);
    return value;
}

/* winspool OpenPrinter: a handle for a printer CUPS knows. */
int OpenPrinter(const char *name, void **handle, void *defaults)
{
    printer_t *p;
    char key[600];

    if (name == NULL || strchr(name, '\'') != NULL || strlen(name) > 500) {
        errno = ERROR_INVALID_PRINTER_NAME;
        return 0;
    }
    snprintf(key, sizeof key, "device for %s: ", name);
    p = calloc(1, sizeof *p);
    p->port = cups_value("lpstat -v", name, key);
    if (p->port == NULL) {
        free(p);
        errno = ERROR_INVALID_PRINTER_NAME;
        return 0;
    }
    p->driver = cups_value("lpoptions -p", name, "printer-make-and-model='");
    if (p->driver == NULL)
        p->driver = strdup("");
    p->name = strdup(name);
    *handle = p;
    return 1;
}

/* PRINTER_INFO_2 */
typedef struct {
    char *pServerName, *pPrinterName, *pShareName, *pPortName, *pDriverName, *pComment, *pLocation;
    void *pDevMode;
    char *pSepFile, *pPrintProcessor, *pDatatype, *pParameters;
    void *pSecurityDescriptor;
    uint32_t Attributes, Priority, DefaultPriority, StartTime, UntilTime, Status, cJobs, AveragePPM;
} printer_info_2;

/* winspool GetPrinter, level 2: the structure followed by its strings. */
int GetPrinter(void *handle, int level, unsigned char *buffer, int size, int *needed)
{
    printer_t *p = handle;
    printer_info_2 *info = (printer_info_2 *)buffer;
    char *text;
    size_t lengths[3] = {strlen(p->name) + 1, strlen(p->port) + 1, strlen(p->driver) + 1};

    *needed = (int)(sizeof *info + lengths[0] + lengths[1] + lengths[2] + 1);
    if (level != 2 || buffer == NULL || size < *needed) {
        errno = ERROR_INSUFFICIENT_BUFFER;
        return 0;
    }
    memset(buffer, 0, *needed);
    text = (char *)(info + 1);
    info->pServerName = info->pShareName = info->pComment = info->pLocation = text;
    info->pSepFile = info->pParameters = text;
    text++;
    info->pPrinterName = memcpy(text, p->name, lengths[0]);
    info->pPortName = memcpy(text += lengths[0], p->port, lengths[1]);
    info->pDriverName = memcpy(text += lengths[1], p->driver, lengths[2]);
    info->pPrintProcessor = info->pDatatype = info->pServerName;
    return 1;
}

/* winspool PrinterProperties */
int PrinterProperties(void *hwnd, void *handle)
{
    printf("PrinterProperties: %s\n", ((printer_t *)handle)->name);
    fflush(stdout);
    return 1;
}

/* winspool ClosePrinter */
int ClosePrinter(void *handle)
{
    printer_t *p = handle;

    free(p->name);
    free(p->port);
    free(p->driver);
    free(p);
    return 1;
}
