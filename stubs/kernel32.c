/*
 * Stand-in for the Windows kernel32.dll: the Tool Help process snapshot that Window Hider reads
 * (CreateToolhelp32Snapshot, Process32First, Process32Next), taken from Linux's /proc, and
 * CloseHandle, which frees a snapshot.
 */
#include <ctype.h>
#include <dirent.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

/* The layout of processExtension.vb's PROCESSENTRY32 as Mono marshals it. */
typedef struct {
    uint32_t dwSize, cntUsage, th32ProcessID;
    uintptr_t th32DefaultHeapID;
    uint32_t th32ModuleID, cntThreads, th32ParentProcessID;
    int32_t pcPriClassBase;
    uint32_t dwFlags;
    char szExeFile[260];
} PROCESSENTRY32;

typedef struct { int count, next; PROCESSENTRY32 *entries; } Snapshot;

#define TH32CS_SNAPPROCESS 2

/* Each process's id, parent id and name, from /proc/<pid>/stat. Gives NULL when it can't. */
void *CreateToolhelp32Snapshot(uint32_t flags, uint32_t pid) {
    DIR *dir;
    struct dirent *e;
    Snapshot *s;
    (void)pid;
    if (!(flags & TH32CS_SNAPPROCESS) || !(dir = opendir("/proc"))) return NULL;
    s = calloc(1, sizeof *s);
    while ((e = readdir(dir))) {
        char path[300], stat[1024], *open, *close;
        size_t n;
        FILE *f;
        PROCESSENTRY32 *p;
        if (!isdigit((unsigned char)e->d_name[0])) continue;
        snprintf(path, sizeof path, "/proc/%s/stat", e->d_name);
        if (!(f = fopen(path, "r"))) continue;
        n = fread(stat, 1, sizeof stat - 1, f);
        fclose(f);
        stat[n] = 0;
        open = strchr(stat, '(');
        close = strrchr(stat, ')');
        if (!open || !close) continue;
        s->entries = realloc(s->entries, (s->count + 1) * sizeof *s->entries);
        p = &s->entries[s->count++];
        memset(p, 0, sizeof *p);
        p->dwSize = sizeof *p;
        p->th32ProcessID = (uint32_t)atoi(e->d_name);
        *close = 0;
        snprintf(p->szExeFile, sizeof p->szExeFile, "%s", open + 1);
        sscanf(close + 2, "%*c %u", &p->th32ParentProcessID);
    }
    closedir(dir);
    return s;
}

static int copy_entry(Snapshot *s, PROCESSENTRY32 *pe) {
    if (!s || !pe || pe->dwSize < sizeof *pe || s->next >= s->count) return 0;
    memcpy(pe, &s->entries[s->next++], sizeof *pe);
    return 1;
}

int Process32First(Snapshot *s, PROCESSENTRY32 *pe) {
    if (s) s->next = 0;
    return copy_entry(s, pe);
}

int Process32Next(Snapshot *s, PROCESSENTRY32 *pe) {
    return copy_entry(s, pe);
}

int CloseHandle(Snapshot *s) {
    if (!s) return 0;
    free(s->entries);
    free(s);
    return 1;
}
