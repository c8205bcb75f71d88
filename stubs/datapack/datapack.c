/*
 * Stand-in for the native data-pack library datapack32.dll / datapack64.dll that CyteVik's
 * Mod_MCALKEWC declares (RealDataPack, NormalDataPack, IntervalDataPack). Only a native library can
 * answer a Declare, hence C. Each function copies a measurement file's header and whole records
 * verbatim into a smaller file of the same layout, which the viewers then open as measurement data:
 *   RealDataPack     header Head + at most PackSize records, evenly spread, from the live cut files
 *                    <StoragePath>/<n>.cut (n = CutStartNo, then n % CutMax + 1, CutCnt files)
 *   NormalDataPack   the first HeadSize bytes + at most PackSize records, evenly spread
 *   IntervalDataPack the first HeadSize bytes + every Interval-th fixed-length record
 * Text records are lines (ending in LF); IntervalDataPack slices RecordLen bytes, as harmonic files
 * hold binary blocks. Returns 0 (OK), -1 open, -2 read, -3 write, -4 bad arguments, -999 other.
 * Paths arrive as UTF-16 (VB "Declare Unicode"). Build: gcc -shared -fPIC -o libdatapack64.so datapack.c
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define OPEN_ERR -1
#define READ_ERR -2
#define WRITE_ERR -3
#define FORMAT_ERR -4
#define OTHER_ERR -999

/* UTF-16 path to a UTF-8 string (caller frees). */
static char *utf8(const uint16_t *w)
{
    size_t n = 0, i, o = 0;
    char *s;
    if (!w)
        return NULL;
    while (w[n])
        n++;
    s = malloc(n * 3 + 1);
    if (!s)
        return NULL;
    for (i = 0; i < n; i++) {
        uint32_t c = w[i];
        if (c >= 0xD800 && c < 0xDC00 && i + 1 < n) {
            c = 0x10000 + ((c - 0xD800) << 10) + (w[i + 1] - 0xDC00);
            i++;
        }
        if (c < 0x80) {
            s[o++] = (char)c;
        } else if (c < 0x800) {
            s[o++] = (char)(0xC0 | (c >> 6));
            s[o++] = (char)(0x80 | (c & 0x3F));
        } else if (c < 0x10000) {
            s[o++] = (char)(0xE0 | (c >> 12));
            s[o++] = (char)(0x80 | ((c >> 6) & 0x3F));
            s[o++] = (char)(0x80 | (c & 0x3F));
        } else {
            s[o++] = (char)(0xF0 | (c >> 18));
            s[o++] = (char)(0x80 | ((c >> 12) & 0x3F));
            s[o++] = (char)(0x80 | ((c >> 6) & 0x3F));
            s[o++] = (char)(0x80 | (c & 0x3F));
        }
    }
    s[o] = 0;
    return s;
}

/* Counts the complete lines of f from its current position. */
static long long count_lines(FILE *f)
{
    long long n = 0;
    int c;
    while ((c = fgetc(f)) != EOF)
        if (c == '\n')
            n++;
    return ferror(f) ? -1 : n;
}

/*
 * Copies the complete lines of f whose global index (starting at *index) is selected: with total
 * records and pack points, record i is kept when it is floor(k * total / pack) for the next k.
 */
static int copy_selected(FILE *f, FILE *out, long long *index, long long total, long long pack, long long *next_k)
{
    char *line = NULL;
    size_t cap = 0, len = 0;
    int c, rc = 0;
    for (;;) {
        c = fgetc(f);
        if (c == EOF)
            break;
        if (len + 1 >= cap) {
            char *bigger = realloc(line, cap ? cap * 2 : 4096);
            if (!bigger) {
                rc = OTHER_ERR;
                break;
            }
            line = bigger;
            cap = cap ? cap * 2 : 4096;
        }
        line[len++] = (char)c;
        if (c == '\n') {
            long long want = total <= pack ? *index : (*next_k) * total / pack;
            if (*index == want && (total <= pack || *next_k < pack)) {
                if (fwrite(line, 1, len, out) != len) {
                    rc = WRITE_ERR;
                    break;
                }
                (*next_k)++;
            }
            (*index)++;
            len = 0;
        }
    }
    if (!rc && ferror(f))
        rc = READ_ERR;
    free(line);
    return rc;
}

static int finish(FILE *out, const char *path, int rc, int *size)
{
    long end = out ? ftell(out) : 0;
    if (out && fclose(out) != 0 && rc == 0)
        rc = WRITE_ERR;
    if (rc != 0 && path)
        remove(path);
    if (size)
        *size = rc == 0 ? (int)end : 0;
    return rc;
}

int RealDataPack(const uint16_t *LogPath, const uint16_t *StoragePath, int CutStartNo, int CutCnt, int CutMax,
                 int CutRecordSize, const unsigned char *Head, int HeadSize, int RecordLen, int ItemCnt,
                 int PackSize, const uint16_t *PackPath, int *pPackFileSize)
{
    char *dir = utf8(StoragePath), *pack = utf8(PackPath), name[4096];
    long long total = 0, index = 0, next_k = 0;
    int pass, i, n, rc = 0;
    FILE *out = NULL, *f;
    (void)LogPath; (void)CutRecordSize; (void)RecordLen; (void)ItemCnt;
    if (!dir || !pack || CutCnt < 1 || CutMax < 1 || CutStartNo < 0 || CutStartNo > CutMax || PackSize < 1 || HeadSize < 0 || (HeadSize > 0 && !Head)) {
        free(dir); free(pack);
        if (pPackFileSize) *pPackFileSize = 0;
        return FORMAT_ERR;
    }
    for (pass = 0; pass < 2 && rc == 0; pass++) {
        if (pass == 1) {
            out = fopen(pack, "wb");
            if (!out) { rc = OPEN_ERR; break; }
            if (HeadSize > 0 && fwrite(Head, 1, (size_t)HeadSize, out) != (size_t)HeadSize) { rc = WRITE_ERR; break; }
        }
        for (i = 0, n = CutStartNo; i < CutCnt && rc == 0; i++, n = n % CutMax + 1) {
            size_t l = strlen(dir);
            snprintf(name, sizeof name, "%s%s%d.cut", dir, (l && (dir[l - 1] == '/' || dir[l - 1] == '\\')) ? "" : "/", n);
            f = fopen(name, "rb");
            if (!f) { rc = OPEN_ERR; break; }
            if (pass == 0) {
                long long c = count_lines(f);
                if (c < 0) rc = READ_ERR; else total += c;
            } else {
                rc = copy_selected(f, out, &index, total, PackSize, &next_k);
            }
            fclose(f);
        }
    }
    rc = finish(out, pack, rc, pPackFileSize);
    free(dir); free(pack);
    return rc;
}

/* Opens path, checks HeadSize and writes the header to a new output; returns 0 or an error. */
static int open_pair(const char *in_path, const char *out_path, int HeadSize, FILE **in, FILE **out, long *size)
{
    char *head;
    *in = fopen(in_path, "rb");
    *out = NULL;
    if (!*in) return OPEN_ERR;
    fseek(*in, 0, SEEK_END);
    *size = ftell(*in);
    fseek(*in, 0, SEEK_SET);
    if (HeadSize < 0 || HeadSize > *size) return FORMAT_ERR;
    *out = fopen(out_path, "wb");
    if (!*out) return OPEN_ERR;
    head = malloc((size_t)HeadSize + 1);
    if (!head) return OTHER_ERR;
    if (fread(head, 1, (size_t)HeadSize, *in) != (size_t)HeadSize) { free(head); return READ_ERR; }
    if (fwrite(head, 1, (size_t)HeadSize, *out) != (size_t)HeadSize) { free(head); return WRITE_ERR; }
    free(head);
    return 0;
}

int NormalDataPack(const uint16_t *LogPath, const uint16_t *NormalPath, int HeadSize, int RecordLen, int ItemCnt,
                   int PackSize, const uint16_t *PackPath, int *pPackFileSize)
{
    char *src = utf8(NormalPath), *pack = utf8(PackPath);
    FILE *in = NULL, *out = NULL;
    long size = 0;
    long long total, index = 0, next_k = 0;
    int rc;
    (void)LogPath; (void)RecordLen; (void)ItemCnt;
    if (!src || !pack || PackSize < 1) {
        free(src); free(pack);
        if (pPackFileSize) *pPackFileSize = 0;
        return FORMAT_ERR;
    }
    rc = open_pair(src, pack, HeadSize, &in, &out, &size);
    if (rc == 0) {
        total = count_lines(in);
        if (total < 0) rc = READ_ERR;
        else {
            fseek(in, HeadSize, SEEK_SET);
            rc = copy_selected(in, out, &index, total, PackSize, &next_k);
        }
    }
    if (in) fclose(in);
    rc = finish(out, pack, rc, pPackFileSize);
    free(src); free(pack);
    return rc;
}

int IntervalDataPack(const uint16_t *LogPath, int Interval, const uint16_t *NormalPath, int HeadSize, int RecordLen,
                     int ItemCnt, const uint16_t *PackPath, int *pPackFileSize)
{
    char *src = utf8(NormalPath), *pack = utf8(PackPath), *record = NULL;
    FILE *in = NULL, *out = NULL;
    long size = 0, count, i;
    int rc;
    (void)LogPath; (void)ItemCnt;
    if (!src || !pack || Interval < 1 || RecordLen < 1) {
        free(src); free(pack);
        if (pPackFileSize) *pPackFileSize = 0;
        return FORMAT_ERR;
    }
    rc = open_pair(src, pack, HeadSize, &in, &out, &size);
    if (rc == 0 && !(record = malloc((size_t)RecordLen))) rc = OTHER_ERR;
    count = (size - HeadSize) / RecordLen;
    for (i = 0; rc == 0 && i < count; i += Interval) {
        fseek(in, HeadSize + i * (long)RecordLen, SEEK_SET);
        if (fread(record, 1, (size_t)RecordLen, in) != (size_t)RecordLen) rc = READ_ERR;
        else if (fwrite(record, 1, (size_t)RecordLen, out) != (size_t)RecordLen) rc = WRITE_ERR;
    }
    free(record);
    if (in) fclose(in);
    rc = finish(out, pack, rc, pPackFileSize);
    free(src); free(pack);
    return rc;
}
