/* Stand-in for plcommpro.dll (the attendance device's pull SDK) that FilesManager
   (FrmAttendanceNotes) declares. Built as libplcommpro.so, which Mono finds for "plcommpro.dll". The
   device's punch log is the local file named by ATTENDANCE_PUNCHES, else attendance-punches.txt in
   the current folder: a header line "Pin,Time,Status" and one punch a line, e.g.
   "1,2026-12-14 08:01:00,0". Connect succeeds when that file exists. */
#include <stdio.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static int last_error = 0;

static const char *punch_file(void) {
    const char *p = getenv("ATTENDANCE_PUNCHES");
    return p && *p ? p : "attendance-punches.txt";
}

void *Connect(const char *parameters) {
    FILE *f = fopen(punch_file(), "r");
    if (!f || !parameters || !strstr(parameters, "ipaddress=")) { if (f) fclose(f); last_error = -2; return NULL; }
    fclose(f);
    last_error = 0;
    static int handle = 1;
    return &handle;
}

void Disconnect(void *handle) { (void)handle; }

int PullLastError(void) { return last_error; }

static long read_all(char **out) {
    FILE *f = fopen(punch_file(), "rb");
    if (!f) return -1;
    fseek(f, 0, SEEK_END);
    long n = ftell(f);
    fseek(f, 0, SEEK_SET);
    *out = malloc(n + 1);
    n = (long)fread(*out, 1, n, f);
    (*out)[n] = 0;
    fclose(f);
    return n;
}

static int count_records(const char *text) {
    int lines = 0;
    for (const char *p = text; *p; p++) if (*p == '\n') lines++;
    if (*text && text[strlen(text) - 1] != '\n') lines++;
    return lines > 0 ? lines - 1 : 0;   /* less the header line */
}

int GetDeviceData(void *handle, char *buffer, int size, const char *table, const char *fields,
                  const char *filter, const char *options) {
    char *text;
    if (!handle || !table || (strcasecmp(table, "transaction") && strcasecmp(table, "attlog"))) { last_error = -3; return -3; }
    long n = read_all(&text);
    if (n < 0) { last_error = -2; return -1; }
    if (n + 1 > size) { free(text); last_error = -2; return -2; }   /* buffer too small */
    memcpy(buffer, text, n + 1);
    int records = count_records(text);
    free(text);
    return records;
}

int GetDeviceDataCount(void *handle, const char *table, const char *filter, const char *options) {
    char *text;
    if (!handle || read_all(&text) < 0) return -1;
    int records = count_records(text);
    free(text);
    return records;
}
