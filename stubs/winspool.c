/* Stand-in for the Windows spooler (winspool.drv), which cannot be had here: the entry points
 * that Form1.RawPrinterHelper declares, handing each document to CUPS as a raw job on the
 * named queue. Built by stubs/printers.sh into a file named winspool.drv for Mono to load. */
#include <cups/cups.h>
#include <stdlib.h>
#include <string.h>

typedef struct { char *pDocName, *pOutputFile, *pDatatype; } DOC_INFO_1A;
typedef struct { char name[256]; } printer;

int OpenPrinterA(const char *name, printer **handle, void *defaults)
{
    cups_dest_t *dest = cupsGetNamedDest(CUPS_HTTP_DEFAULT, name, NULL);
    if (!dest)
        return 0;
    cupsFreeDests(1, dest);
    *handle = calloc(1, sizeof(printer));
    strncpy((*handle)->name, name, sizeof((*handle)->name) - 1);
    return 1;
}

int ClosePrinter(printer *handle)
{
    free(handle);
    return 1;
}

int StartDocPrinterA(printer *handle, int level, DOC_INFO_1A *info)
{
    int job = cupsCreateJob(CUPS_HTTP_DEFAULT, handle->name, info->pDocName, 0, NULL);
    if (job && cupsStartDocument(CUPS_HTTP_DEFAULT, handle->name, job, info->pDocName, CUPS_FORMAT_RAW, 1)
               != HTTP_STATUS_CONTINUE)
        return 0;
    return job;
}

int EndDocPrinter(printer *handle)
{
    return cupsFinishDocument(CUPS_HTTP_DEFAULT, handle->name) == IPP_STATUS_OK;
}

int StartPagePrinter(printer *handle)
{
    return 1;
}

int EndPagePrinter(printer *handle)
{
    return 1;
}

int WritePrinter(printer *handle, const char *bytes, int count, int *written)
{
    *written = cupsWriteRequestData(CUPS_HTTP_DEFAULT, bytes, count) == HTTP_STATUS_CONTINUE ? count : 0;
    return *written == count;
}
