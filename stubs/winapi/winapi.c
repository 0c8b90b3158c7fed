/* Stand-in for the Windows API calls the program makes (user32 system menu calls, kernel32
   GetPrivateProfileString), for Mono on Linux; RALNONO.Common.Sys.dll.config maps the DLL names here. */
#include <ctype.h>
#include <iconv.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

/* System menu: each window gets its own copy of the standard items (command IDs, 0 = separator). */
#define MF_BYPOSITION 0x400
typedef struct Menu { void *hwnd; int n; int ids[7]; struct Menu *next; } Menu;
static Menu *menus;
static const int std_ids[7] = { 0xF120, 0xF010, 0xF000, 0xF020, 0xF030, 0, 0xF060 };

void *GetSystemMenu(void *hwnd, int revert) {
    Menu *m = menus;
    while (m && m->hwnd != hwnd) m = m->next;
    if (!m) { m = calloc(1, sizeof *m); m->hwnd = hwnd; m->next = menus; menus = m; m->n = -1; }
    if (m->n < 0 || revert) { m->n = 7; memcpy(m->ids, std_ids, sizeof std_ids); }
    return revert ? NULL : m;
}

static Menu *find_menu(void *h) { Menu *m = menus; while (m && m != h) m = m->next; return m; }

int GetMenuItemCount(void *h) { Menu *m = find_menu(h); return m ? m->n : -1; }

int DrawMenuBar(void *hwnd) { return hwnd != NULL; }

int RemoveMenu(void *h, int pos, int flags) {
    Menu *m = find_menu(h);
    if (!m) return 0;
    int i = 0;
    if (flags & MF_BYPOSITION) i = pos; else while (i < m->n && (!pos || m->ids[i] != pos)) i++;
    if (i < 0 || i >= m->n) return 0;
    memmove(m->ids + i, m->ids + i + 1, (m->n - i - 1) * sizeof(int));
    m->n--;
    return 1;
}

/* Profile (INI) files. Mono hands strings over as UTF-8, so a file that is not UTF-8 is read as
   Shift-JIS (code page 932, the program's home encoding) and turned into UTF-8. */
static char *to_utf8(char *s, size_t len) {
    const unsigned char *p = (const unsigned char *)s, *e = p + len;
    while (p < e) {                       /* valid UTF-8? */
        int k = *p < 0x80 ? 0 : (*p >> 5) == 6 ? 1 : (*p >> 4) == 14 ? 2 : (*p >> 3) == 30 ? 3 : -1;
        if (k < 0 || e - p <= k) break;
        int j = 1;
        while (j <= k && (p[j] & 0xC0) == 0x80) j++;
        if (j <= k) break;
        p += k + 1;
    }
    if (p == e) return s;
    iconv_t cd = iconv_open("UTF-8", "CP932");
    size_t outlen = len * 3 + 1, left = outlen - 1;
    char *out = malloc(outlen), *in = s, *o = out;
    iconv(cd, &in, &len, &o, &left);
    iconv_close(cd);
    *o = 0;
    free(s);
    return out;
}

static char *trim(char *s, char *e) {     /* trims [s,e) in place, returns the start */
    while (s < e && isspace((unsigned char)*s)) s++;
    while (e > s && isspace((unsigned char)e[-1])) e--;
    *e = 0;
    return s;
}

int GetPrivateProfileString(const char *app, const char *key, const char *def, char *buf, int size,
                            const char *file) {
    if (size <= 0) return 0;
    char path[4096], *text = NULL, *found = NULL;
    snprintf(path, sizeof path, "%s", file ? file : "");
    for (char *c = path; *c; c++) if (*c == '\\') *c = '/';
    FILE *f = fopen(path, "rb");
    if (f && app && key) {
        fseek(f, 0, SEEK_END);
        long len = ftell(f);
        rewind(f);
        text = malloc(len + 1);
        len = fread(text, 1, len, f);
        text[len] = 0;
        text = to_utf8(text, len);
        int in_sec = 0;
        char *line = strncmp(text, "\xEF\xBB\xBF", 3) ? text : text + 3;
        while (line && !found) {
            char *nl = strchr(line, '\n'), *end = nl ? nl : line + strlen(line);
            char *l = trim(line, end), *eq;
            if (*l == '[') {
                char *rb = strchr(l, ']');
                in_sec = rb && !strcasecmp(trim(l + 1, rb), app);
            } else if (in_sec && *l != ';' && (eq = strchr(l, '=')) && !strcasecmp(trim(l, eq), key)) {
                found = trim(eq + 1, eq + strlen(eq + 1) + 1);
                size_t n = strlen(found);    /* matching quotes around a value are dropped */
                if (n > 1 && (*found == '"' || *found == '\'') && found[n - 1] == *found) { found[n - 1] = 0; found++; }
            }
            line = nl ? nl + 1 : NULL;
        }
    }
    if (f) fclose(f);
    const char *v = found ? found : def ? def : "";
    size_t n = strlen(v);
    if (!found) while (n && v[n - 1] == ' ') n--;   /* Windows drops trailing blanks of the default */
    if (n > (size_t)size - 1) {          /* truncate to size-1, never inside a UTF-8 character */
        n = size - 1;
        while (n && ((unsigned char)v[n] & 0xC0) == 0x80) n--;
    }
    memcpy(buf, v, n);
    buf[n] = 0;
    free(text);
    return (int)n;
}
