/*
 * Stand-in for the Windows DLL functions that the program reaches through Declare
 * (src/EarthCheckMod.vb), mapped to this library by the dllmap entries in src/App.config:
 *   KERNEL32.DLL GetPrivateProfileStringA and WritePrivateProfileStringA, on real INI files;
 *   user32 GetActiveWindow, which has no Windows window manager to ask here and returns 0.
 * Paths arrive with backslashes and are read with slashes.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *slashes(const char *path)
{
    char *p = strdup(path), *c;
    for (c = p; *c; c++)
        if (*c == '\\') *c = '/';
    return p;
}

static char *trim(char *s)
{
    char *e;
    while (isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = '\0';
    return s;
}

/* Reads the whole file; *len gets its size. NULL when it cannot be opened. */
static char *slurp(const char *file, long *len)
{
    char *path = slashes(file), *buf = NULL;
    FILE *f = fopen(path, "rb");
    free(path);
    *len = 0;
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    *len = ftell(f);
    fseek(f, 0, SEEK_SET);
    buf = calloc(*len + 1, 1);
    if (fread(buf, 1, *len, f) != (size_t)*len) *len = 0;
    fclose(f);
    buf[*len] = '\0';
    return buf;
}

/* Is the line "[section]"? */
static int is_section(const char *line, size_t n, const char *section)
{
    char tmp[512], *t;
    if (n >= sizeof tmp) return 0;
    memcpy(tmp, line, n);
    tmp[n] = '\0';
    t = trim(tmp);
    if (*t != '[' || t[strlen(t) - 1] != ']') return 0;
    t[strlen(t) - 1] = '\0';
    return section == NULL || strcasecmp(trim(t + 1), section) == 0;
}

/* Is the line "key=value"? Then *value points into the copy in tmp. */
static int is_key(const char *line, size_t n, const char *key, char *tmp, size_t size, char **value)
{
    char *eq;
    if (n >= size) return 0;
    memcpy(tmp, line, n);
    tmp[n] = '\0';
    eq = strchr(tmp, '=');
    if (!eq) return 0;
    *eq = '\0';
    *value = trim(eq + 1);
    return strcasecmp(trim(tmp), key) == 0;
}

/*
 * Finds key in section. Returns the offset of the key's line (or -1) and sets *sec_end to where
 * the section's last line ends (-1 when the section is missing).
 */
static long find(const char *buf, long len, const char *section, const char *key,
                 char *tmp, size_t size, char **value, long *sec_end)
{
    long pos = 0, next;
    int in = 0;
    *sec_end = -1;
    while (pos < len) {
        const char *nl = memchr(buf + pos, '\n', len - pos);
        next = nl ? nl - buf + 1 : len;
        if (is_section(buf + pos, next - pos, NULL))
            in = is_section(buf + pos, next - pos, section);
        else if (in && is_key(buf + pos, next - pos, key, tmp, size, value))
            return pos;
        if (in) *sec_end = next;
        pos = next;
    }
    return -1;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def,
                             char *ret, int size, const char *file)
{
    char tmp[4096], *value = NULL;
    long len, sec_end;
    char *buf = slurp(file, &len);
    const char *out = def ? def : "";
    if (buf && find(buf, len, section, key, tmp, sizeof tmp, &value, &sec_end) >= 0)
        out = value;
    if (size <= 0) { free(buf); return 0; }
    strncpy(ret, out, size - 1);
    ret[size - 1] = '\0';
    free(buf);
    return (int)strlen(ret);
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value,
                               const char *file)
{
    char tmp[4096], *old, *path;
    long len, sec_end, at, cut;
    char *buf = slurp(file, &len);
    FILE *f;
    if (!buf) buf = calloc(1, 1);
    at = find(buf, len, section, key, tmp, sizeof tmp, &old, &sec_end);
    path = slashes(file);
    f = fopen(path, "wb");
    free(path);
    if (!f) { free(buf); return 0; }
    if (at >= 0) {                       /* replace the key's line */
        const char *nl = memchr(buf + at, '\n', len - at);
        cut = nl ? nl - buf + 1 : len;
        fwrite(buf, 1, at, f);
        fprintf(f, "%s=%s\r\n", key, value);
        fwrite(buf + cut, 1, len - cut, f);
    } else if (sec_end >= 0) {           /* add the key at the end of its section */
        fwrite(buf, 1, sec_end, f);
        if (sec_end > 0 && buf[sec_end - 1] != '\n') fputs("\r\n", f);
        fprintf(f, "%s=%s\r\n", key, value);
        fwrite(buf + sec_end, 1, len - sec_end, f);
    } else {                             /* add the section at the end of the file */
        fwrite(buf, 1, len, f);
        if (len > 0 && buf[len - 1] != '\n') fputs("\r\n", f);
        fprintf(f, "[%s]\r\n%s=%s\r\n", section, key, value);
    }
    fclose(f);
    free(buf);
    return 1;
}

void *GetActiveWindow(void)
{
    return NULL;
}
