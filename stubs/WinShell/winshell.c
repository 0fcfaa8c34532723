/* Stand-in for the Windows shell's icon calls (shell32 SHGetFileInfo, user32 DestroyIcon) on Linux/Mono, built as
   libshell32.so and libuser32.so beside the program, where Mono finds "shell32.dll" and "user32.dll" (see the README).
   An icon handle is a libgdiplus bitmap, as Mono's Icon.FromHandle expects. The icon is the file type's
   icon from the desktop icon theme (/usr/share/icons) where one is installed, else a plain generic icon. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>

#define SHGFI_ICON 0x100
#define SHGFI_SMALLICON 0x1

typedef int (*FromScan0)(int, int, int, int, unsigned char *, void **);
typedef int (*FromFile)(const uint16_t *, void **);
typedef int (*GetSize)(void *, unsigned int *);
typedef int (*ToHicon)(void *, void **);
typedef int (*Dispose)(void *);

static void *gdip(const char *name) {
  static void *lib;
  if (!lib && (lib = dlopen("libgdiplus.so.0", RTLD_NOW))) {
    /* the first call can come before System.Drawing has started GDI+ */
    struct { uint32_t version; void *debug; int no_thread, no_codecs; } input = {1, NULL, 0, 0};
    uintptr_t token;
    int (*startup)(uintptr_t *, void *, void *) = (int (*)(uintptr_t *, void *, void *))dlsym(lib, "GdiplusStartup");
    if (startup) startup(&token, &input, NULL);
  }
  return lib ? dlsym(lib, name) : NULL;
}

/* The MIME type of a file name's extension, from /etc/mime.types. */
static int mime_of(const char *path, char *mime, size_t len) {
  const char *dot = strrchr(path, '.'), *slash = strrchr(path, '/');
  if (!dot || (slash && dot < slash)) return 0;
  FILE *f = fopen("/etc/mime.types", "r");
  if (!f) return 0;
  char line[512];
  int found = 0;
  while (!found && fgets(line, sizeof line, f)) {
    if (line[0] == '#') continue;
    char *type = strtok(line, " \t\r\n"), *ext;
    while (type && (ext = strtok(NULL, " \t\r\n")))
      if (!strcasecmp(ext, dot + 1)) { snprintf(mime, len, "%s", type); found = 1; break; }
  }
  fclose(f);
  return found;
}

/* Loads <theme>/<size>x<size>/<context>/<name>.png through libgdiplus. */
static void *theme_icon(const char *name, int size) {
  static const char *themes[] = {"Adwaita", "hicolor", "gnome"}, *contexts[] = {"mimetypes", "places"};
  FromFile load = (FromFile)gdip("GdipCreateBitmapFromFile");
  for (int t = 0; load && t < 3; t++)
    for (int c = 0; c < 2; c++) {
      char file[512];
      struct stat st;
      snprintf(file, sizeof file, "/usr/share/icons/%s/%dx%d/%s/%s.png", themes[t], size, size, contexts[c], name);
      if (stat(file, &st)) continue;
      uint16_t wide[512];
      size_t i = 0;
      for (; file[i] && i < 511; i++) wide[i] = (unsigned char)file[i];
      wide[i] = 0;
      void *bmp = NULL;
      if (!load(wide, &bmp) && bmp) return bmp;
    }
  return NULL;
}

/* A plain generic icon: a white page with a grey border, or a yellow folder. */
static void *generic_icon(int size, int folder) {
  FromScan0 create = (FromScan0)gdip("GdipCreateBitmapFromScan0");
  if (!create) return NULL;
  uint32_t *px = calloc((size_t)size * size, 4);
  int m = size / 8;
  for (int y = m; y < size - m; y++)
    for (int x = m; x < size - m; x++) {
      int edge = x == m || y == m || x == size - m - 1 || y == size - m - 1;
      px[y * size + x] = folder ? (edge ? 0xFFB08000u : 0xFFF0C040u) : (edge ? 0xFF808080u : 0xFFFFFFFFu);
    }
  void *bmp = NULL;
  create(size, size, size * 4, 0x26200A /* PixelFormat32bppARGB */, (unsigned char *)px, &bmp);
  void *copy = NULL; /* the bitmap above borrows px: hand out an icon made from it, then free both */
  ToHicon hicon = (ToHicon)gdip("GdipCreateHICONFromBitmap");
  if (bmp && hicon) hicon(bmp, &copy);
  if (bmp) ((Dispose)gdip("GdipDisposeImage"))(bmp);
  free(px);
  return copy;
}

/* Handles made here and not yet destroyed. */
static void *live[64];

static int forget(void *icon) {
  for (int i = 0; icon && i < 64; i++)
    if (live[i] == icon) { live[i] = NULL; ((Dispose)gdip("GdipDisposeImage"))(icon); return 1; }
  return 0;
}

intptr_t SHGetFileInfo(const char *path, uint32_t attributes, void **info, uint32_t size, uint32_t flags) {
  (void)attributes; (void)size;
  if (!path || !info || !(flags & SHGFI_ICON)) return 0;
  int px = (flags & SHGFI_SMALLICON) ? 16 : 32;
  char unix_path[4096], mime[256], name[300];
  snprintf(unix_path, sizeof unix_path, "%s", path);
  for (char *p = unix_path; *p; p++) if (*p == '\\') *p = '/';
  struct stat st;
  int folder = !stat(unix_path, &st) && S_ISDIR(st.st_mode);
  void *bmp = NULL;
  if (folder) bmp = theme_icon("folder", px);
  else if (mime_of(unix_path, mime, sizeof mime)) {
    snprintf(name, sizeof name, "%s", mime);
    char *slash = strchr(name, '/');
    if (slash) *slash = '-';
    if (!(bmp = theme_icon(name, px)) && slash) {
      snprintf(slash, sizeof name - (size_t)(slash - name), "-x-generic");
      bmp = theme_icon(name, px);
    }
  }
  if (!bmp && !folder) bmp = theme_icon("text-x-generic", px);
  void *icon = NULL;
  if (bmp) {
    ((ToHicon)gdip("GdipCreateHICONFromBitmap"))(bmp, &icon);
    ((Dispose)gdip("GdipDisposeImage"))(bmp);
  }
  if (!icon) icon = generic_icon(px, folder);
  forget(info[0]); /* a handle of an earlier call that is overwritten now */
  for (int i = 0; icon && i < 64; i++) if (!live[i]) { live[i] = icon; break; }
  info[0] = icon; /* SHFILEINFO.hIcon */
  return icon != NULL;
}

/* Values that are no icon of this library are ignored. */
int64_t DestroyIcon(int64_t icon) {
  return forget((void *)(intptr_t)icon);
}

/* Preloaded (LD_PRELOAD), it also gives libgdiplus Windows paths: Mono's MONO_IOMAP=all turns "\\" into "/" for
   managed file access only, not for the paths that Image.FromFile, New Bitmap(file) and Image.Save hand on. */
static FILE *open_unix(const char *name, const char *path, const char *mode) {
  FILE *(*real)(const char *, const char *) = (FILE * (*)(const char *, const char *)) dlsym(RTLD_NEXT, name);
  char unix_path[4096];
  snprintf(unix_path, sizeof unix_path, "%s", path);
  for (char *p = unix_path; *p; p++) if (*p == '\\') *p = '/';
  return real(unix_path, mode);
}

FILE *fopen(const char *path, const char *mode) { return open_unix("fopen", path, mode); }
FILE *fopen64(const char *path, const char *mode) { return open_unix("fopen64", path, mode); }
