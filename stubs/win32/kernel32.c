/*
 * Stand-in for kernel32.dll (Windows) on Linux/Mono: built as libkernel32.so beside the program.
 * Exports only the functions the programs call:
 *   GetPrivateProfileString / WritePrivateProfileString - real work on real INI files
 *     (FastPaste.Ini.IniFile; strings arrive as UTF-8 char*, from a Visual Basic Declare);
 *   CopyFileEx / CreateFile - file copy and open for NativeWindowApi (modFiles.CopyWithoutEncryption).
 * Failures leave the Win32 error code in errno, which Mono reports as Marshal.GetLastWin32Error.
 * Backslashes in paths are read as folder separators.
 */
#include <errno.h>
#include <fcntl.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>
#include <unistd.h>
#include <sys/stat.h>

#define ERROR_FILE_NOT_FOUND 2
#define ERROR_PATH_NOT_FOUND 3
#define ERROR_ACCESS_DENIED 5
#define ERROR_FILE_EXISTS 80
#define COPY_FILE_FAIL_IF_EXISTS 1

static char *native_path(const char *path)
{
    char *p = strdup(path), *c;
    for (c = p; *c; c++)
        if (*c == '\\') *c = '/';
    return p;
}

static int win32_error(int err)
{
    switch (err) {
    case ENOENT: return ERROR_FILE_NOT_FOUND;
    case ENOTDIR: return ERROR_PATH_NOT_FOUND;
    case EEXIST: return ERROR_FILE_EXISTS;
    case EACCES: case EPERM: case EISDIR: case EROFS: return ERROR_ACCESS_DENIED;
    default: return err;
    }
}

/* Reads the whole file into lines; returns the line count, or -1 when the file cannot be read. */
static int read_lines(const char *file, char ***lines)
{
    FILE *f = fopen(file, "r");
    char buf[4096];
    int n = 0, cap = 16;
    if (!f) return -1;
    *lines = malloc(cap * sizeof(char *));
    while (fgets(buf, sizeof buf, f)) {
        size_t len = strlen(buf);
        while (len && (buf[len - 1] == '\n' || buf[len - 1] == '\r')) buf[--len] = 0;
        if (n == cap) *lines = realloc(*lines, (cap *= 2) * sizeof(char *));
        (*lines)[n++] = strdup(buf);
    }
    fclose(f);
    return n;
}

static void free_lines(char **lines, int n)
{
    int i;
    for (i = 0; i < n; i++) free(lines[i]);
    free(lines);
}

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

/* "[name]" gives 1 and the trimmed name in *name (a pointer into a copy the caller frees). */
static int is_section(const char *line, char **copy, char **name)
{
    char *s, *end;
    *copy = strdup(line);
    s = trim(*copy);
    if (*s != '[' || !(end = strchr(s, ']'))) return 0;
    *end = 0;
    *name = trim(s + 1);
    return 1;
}

/* "key=value" gives 1 when the key matches (case-insensitively); *value points into *copy. */
static int is_key(const char *line, const char *key, char **copy, char **value)
{
    char *s, *eq;
    *copy = strdup(line);
    s = trim(*copy);
    if (*s == ';' || !(eq = strchr(s, '='))) return 0;
    *eq = 0;
    if (strcasecmp(trim(s), key) != 0) return 0;
    *value = trim(eq + 1);
    return 1;
}

unsigned int GetPrivateProfileString(const char *section, const char *key, const char *def,
                                     char *ret, unsigned int size, const char *file)
{
    char **lines, *path, *found = NULL, *copy, *name, *value;
    const char *result;
    int n, i, in_section = 0;
    size_t len;

    if (!ret || size == 0) return 0;
    path = native_path(file ? file : "");
    n = read_lines(path, &lines);
    free(path);
    for (i = 0; i < n && !found; i++) {
        if (is_section(lines[i], &copy, &name)) {
            in_section = strcasecmp(name, section ? section : "") == 0;
        } else if (in_section && key && is_key(lines[i], key, &copy, &value)) {
            len = strlen(value);
            /* A value in matching quotes is returned without them. */
            if (len >= 2 && (value[0] == '"' || value[0] == '\'') && value[len - 1] == value[0]) {
                value[len - 1] = 0;
                value++;
            }
            found = strdup(value);
        }
        free(copy);
    }
    if (n >= 0) free_lines(lines, n);

    result = found ? found : (def ? def : "");
    len = strlen(result);
    if (!found) while (len && result[len - 1] == ' ') len--; /* trailing blanks of the default go */
    if (len > size - 1) len = size - 1;
    memcpy(ret, result, len);
    ret[len] = 0;
    free(found);
    return (unsigned int)len;
}

int WritePrivateProfileString(const char *section, const char *key, const char *value, const char *file)
{
    char **lines, *path, *copy, *name, *old;
    int n, i, start = -1, end = -1, keyline = -1, in_section = 0;
    FILE *f;

    if (!section || !file) { errno = ERROR_FILE_NOT_FOUND; return 0; }
    path = native_path(file);
    n = read_lines(path, &lines);
    if (n < 0) { n = 0; lines = NULL; }

    /* start: the section's header line; end: the line after its last non-blank line. */
    for (i = 0; i < n; i++) {
        if (is_section(lines[i], &copy, &name)) {
            in_section = strcasecmp(name, section) == 0;
            if (in_section && start < 0) end = (start = i) + 1;
        } else if (in_section) {
            if (*trim(copy) != 0) end = i + 1;
            if (key && keyline < 0) {
                free(copy);
                if (is_key(lines[i], key, &copy, &old)) keyline = i;
            }
        }
        free(copy);
    }

    f = fopen(path, "w");
    free(path);
    if (!f) {
        errno = win32_error(errno);
        if (lines) free_lines(lines, n);
        return 0;
    }
    for (i = 0; i < n; i++) {
        if (start >= 0 && !key && i >= start && i < end) continue;      /* key Nothing: section goes */
        if (i == keyline) {
            if (value) fprintf(f, "%s=%s\n", key, value);                 /* value Nothing: key goes */
            continue;
        }
        fprintf(f, "%s\n", lines[i]);
        if (i == end - 1 && keyline < 0 && key && value) fprintf(f, "%s=%s\n", key, value);
    }
    if (start < 0 && key && value) fprintf(f, "[%s]\n%s=%s\n", section, key, value);
    fclose(f);
    if (lines) free_lines(lines, n);
    return 1;
}

int CopyFileEx(const char *src, const char *dst, void *progress, void *data, int *cancel, unsigned int flags)
{
    char *s = native_path(src), *d = native_path(dst), buf[65536];
    int in, out, ok = 0, err = 0;
    ssize_t r;
    struct stat st;

    (void)progress; (void)data; (void)cancel;
    in = open(s, O_RDONLY);
    if (in < 0) { err = errno; goto done; }
    fstat(in, &st);
    out = open(d, O_WRONLY | O_CREAT | O_TRUNC | ((flags & COPY_FILE_FAIL_IF_EXISTS) ? O_EXCL : 0), st.st_mode & 0777);
    if (out < 0) { err = errno; close(in); goto done; }
    ok = 1;
    while ((r = read(in, buf, sizeof buf)) > 0)
        if (write(out, buf, r) != r) { ok = 0; err = errno; break; }
    if (r < 0) { ok = 0; err = errno; }
    close(in);
    close(out);
done:
    free(s);
    free(d);
    if (!ok) errno = win32_error(err);
    return ok;
}

#define GENERIC_READ 0x80000000u
#define GENERIC_WRITE 0x40000000u

/* Returns a file descriptor, or -1 (INVALID_HANDLE_VALUE). mode is the FileMode value 1..6. */
long CreateFile(const char *name, unsigned int access, unsigned int share, void *security,
                unsigned int mode, unsigned int attributes, void *templ)
{
    char *p = native_path(name);
    int flags = (access & GENERIC_WRITE) ? ((access & GENERIC_READ) ? O_RDWR : O_WRONLY) : O_RDONLY;
    int fd;

    (void)share; (void)security; (void)attributes; (void)templ;
    switch (mode) {
    case 1: flags |= O_CREAT | O_EXCL; break;  /* CreateNew */
    case 2: flags |= O_CREAT | O_TRUNC; break; /* Create */
    case 4: flags |= O_CREAT; break;           /* OpenOrCreate */
    case 5: flags |= O_TRUNC; break;           /* Truncate */
    }
    fd = open(p, flags, 0666);
    free(p);
    if (fd < 0) errno = win32_error(errno);
    return fd;
}
