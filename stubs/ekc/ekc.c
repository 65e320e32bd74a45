/*
 * Stand-in for the Windows update library EKC6420 (H33, H34, H35, H37, HFA, HFB, H9A) and for the
 * INI functions that UpdateCheck.vb calls from kernel32 (GetPrivateProfileStringA,
 * GetPrivateProfileIntA, WritePrivateProfileStringA). The program's app.config maps both library
 * names here (dllmap).
 *
 * A folder on this machine stands in for the update server: KREDITOR_UPDATE_SERVER names it
 * (default ~/.kreditor-mini/update-server). Its Release.ini holds, in section [Update], the KeyID
 * the server knows and the newest release: Title, Version, ReleaseDate and UpdateFile, a file in
 * that folder. The work folder is ~/.kreditor-mini/update/Work; ../Settings.ini beside it keeps
 * [Update] Version, the version installed through this service ("0" while there is none).
 */
#include <errno.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <unistd.h>

typedef void (*result_proc)(short type, short mode, const char *folder);

enum { RES_SUCCESS, ERR_NO_SERVER, ERR_UNKNOWN_KEY, ERR_STATE, ERR_FILE, ERR_WORK_FOLDER };
enum { MODE_INITIALIZE, MODE_UP_TO_DATE, MODE_READY_TO_DOWNLOAD, MODE_READY_TO_INSTALL };

static const char *messages[] = {
    "Erfolg",
    "Der Update-Server ist nicht erreichbar (Ordner oder Release.ini fehlt).",
    "Unbekannte Schlüssel-ID: der Update-Server kennt dieses Programm nicht.",
    "Der Update-Dienst ist nicht geöffnet, oder die Aktion passt nicht zum Stand.",
    "Die Update-Datei konnte nicht kopiert oder gestartet werden.",
    "Der Arbeitsordner des Update-Dienstes konnte nicht angelegt werden.",
};

static int opened, mode;
static result_proc callback;
static char server[1024], work[1024], release[1100], status[1100], settings[1100];

/* Windows paths from the caller: backslashes become slashes. */
static void unix_path(char *out, size_t size, const char *path)
{
    snprintf(out, size, "%s", path);
    for (char *p = out; *p; p++)
        if (*p == '\\') *p = '/';
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def, char *out, int size, const char *file)
{
    char path[1100], line[1024];
    int in_section = 0;
    snprintf(out, size, "%s", def ? def : "");
    unix_path(path, sizeof path, file ? file : "");
    FILE *f = fopen(path, "r");
    if (!f) return (int)strlen(out);
    while (fgets(line, sizeof line, f)) {
        line[strcspn(line, "\r\n")] = 0;
        if (line[0] == '[') {
            in_section = strncmp(line + 1, section, strlen(section)) == 0 && line[1 + strlen(section)] == ']';
        } else if (in_section && strncmp(line, key, strlen(key)) == 0 && line[strlen(key)] == '=') {
            snprintf(out, size, "%s", line + strlen(key) + 1);
            break;
        }
    }
    fclose(f);
    return (int)strlen(out);
}

int GetPrivateProfileIntA(const char *section, const char *key, int def, const char *file)
{
    char value[64];
    char *end;
    GetPrivateProfileStringA(section, key, "", value, sizeof value, file);
    long n = strtol(value, &end, 10);
    return end == value ? def : (int)n;
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value, const char *file)
{
    char path[1100], line[1024], *text = NULL;
    size_t length = 0;
    int in_section = 0, done = 0;
    unix_path(path, sizeof path, file);
    FILE *in = fopen(path, "r");
    FILE *out = open_memstream(&text, &length);
    while (in && fgets(line, sizeof line, in)) {
        line[strcspn(line, "\r\n")] = 0;
        if (line[0] == '[') {
            if (in_section && !done) { fprintf(out, "%s=%s\n", key, value); done = 1; }
            in_section = strncmp(line + 1, section, strlen(section)) == 0 && line[1 + strlen(section)] == ']';
        } else if (in_section && !done && strncmp(line, key, strlen(key)) == 0 && line[strlen(key)] == '=') {
            fprintf(out, "%s=%s\n", key, value);
            done = 1;
            continue;
        }
        fprintf(out, "%s\n", line);
    }
    if (!done) {
        if (!in_section) fprintf(out, "[%s]\n", section);
        fprintf(out, "%s=%s\n", key, value);
    }
    if (in) fclose(in);
    fclose(out);
    FILE *f = fopen(path, "w");
    if (f) { fputs(text, f); fclose(f); }
    free(text);
    return f != NULL;
}

static void setup_folders(void)
{
    const char *home = getenv("HOME") ? getenv("HOME") : "/tmp";
    const char *named = getenv("KREDITOR_UPDATE_SERVER");
    if (named && *named) snprintf(server, sizeof server, "%s", named);
    else snprintf(server, sizeof server, "%s/.kreditor-mini/update-server", home);
    snprintf(work, sizeof work, "%s/.kreditor-mini/update/Work", home);
    snprintf(release, sizeof release, "%s/Release.ini", server);
    snprintf(status, sizeof status, "%s/Status.ini", work);
    snprintf(settings, sizeof settings, "%s/../Settings.ini", work);
}

/* Compares dotted version numbers part by part: negative, zero or positive. */
static int compare_versions(const char *a, const char *b)
{
    while (*a || *b) {
        char *end_a, *end_b;
        long x = strtol(a, &end_a, 10), y = strtol(b, &end_b, 10);
        if (x != y) return x < y ? -1 : 1;
        if (end_a == a && end_b == b) break;
        a = *end_a == '.' ? end_a + 1 : end_a;
        b = *end_b == '.' ? end_b + 1 : end_b;
    }
    return 0;
}

static void report(int new_mode)
{
    char text[16];
    mode = new_mode;
    snprintf(text, sizeof text, "%d", mode);
    WritePrivateProfileStringA("Update", "Status", text, status);
    if (callback) callback(3, (short)mode, work);
}

static void release_file(char *out, size_t size, const char *folder)
{
    char name[512];
    GetPrivateProfileStringA("Update", "UpdateFile", "", name, sizeof name, release);
    snprintf(out, size, "%s/%s", folder, name);
}

/* Compares the server's release with the installed version and writes Status.ini. */
static int check_for_update(void)
{
    char value[512], installed[64], file[1600], size_text[32], folder[1024];
    struct stat info;
    snprintf(folder, sizeof folder, "%s", work);
    for (char *p = folder + 1; *p; p++)
        if (*p == '/') { *p = 0; mkdir(folder, 0755); *p = '/'; }
    if (mkdir(work, 0755) != 0 && errno != EEXIST) return ERR_WORK_FOLDER;
    const char *keys[] = { "Title", "Version", "ReleaseDate", "UpdateFile" };
    for (int i = 0; i < 4; i++) {
        GetPrivateProfileStringA("Update", keys[i], "", value, sizeof value, release);
        WritePrivateProfileStringA("Update", keys[i], value, status);
    }
    release_file(file, sizeof file, server);
    snprintf(size_text, sizeof size_text, "%lld", stat(file, &info) == 0 ? (long long)info.st_size : 0LL);
    WritePrivateProfileStringA("Update", "DownloadSize", size_text, status);
    if (callback) callback(3, MODE_INITIALIZE, work);
    GetPrivateProfileStringA("Update", "Version", "", value, sizeof value, release);
    GetPrivateProfileStringA("Update", "Version", "0", installed, sizeof installed, settings);
    report(compare_versions(value, installed) > 0 ? MODE_READY_TO_DOWNLOAD : MODE_UP_TO_DATE);
    return RES_SUCCESS;
}

static int download(void)
{
    char from[1600], to[1600], buffer[8192];
    size_t n;
    release_file(from, sizeof from, server);
    release_file(to, sizeof to, work);
    FILE *in = fopen(from, "rb"), *out = in ? fopen(to, "wb") : NULL;
    if (!out) { if (in) fclose(in); return ERR_FILE; }
    while ((n = fread(buffer, 1, sizeof buffer, in)) > 0) fwrite(buffer, 1, n, out);
    fclose(in);
    fclose(out);
    chmod(to, 0755);
    report(MODE_READY_TO_INSTALL);
    return RES_SUCCESS;
}

/* Records the new version as installed and starts the downloaded file on its own. */
static int install(void)
{
    char file[1600], version[64];
    release_file(file, sizeof file, work);
    if (access(file, X_OK) != 0) return ERR_FILE;
    GetPrivateProfileStringA("Update", "Version", "", version, sizeof version, status);
    WritePrivateProfileStringA("Update", "Version", version, settings);
    if (fork() == 0) {
        setsid();
        execl(file, file, (char *)NULL);
        _exit(127);
    }
    return RES_SUCCESS;
}

short H33(short type, unsigned int key_id, short program_id)
{
    char known[32], given[32];
    (void)type; (void)program_id;
    setup_folders();
    if (access(release, R_OK) != 0) return ERR_NO_SERVER;
    GetPrivateProfileStringA("Update", "KeyID", "", known, sizeof known, release);
    snprintf(given, sizeof given, "%u", key_id);
    if (strcmp(known, given) != 0) return ERR_UNKNOWN_KEY;
    opened = 1;
    mode = MODE_INITIALIZE;
    return RES_SUCCESS;
}

short H34(short type)
{
    (void)type;
    opened = 0;
    callback = NULL;
    return RES_SUCCESS;
}

void H35(short type, short code, char *out)
{
    (void)type;
    snprintf(out, 128, "%s", code >= 0 && code <= ERR_WORK_FOLDER ? messages[code] : "Unbekannter Fehler");
}

short H37(short type, unsigned int key_id_ex1, short r1, short r2, short r3, int r4, short command, result_proc proc)
{
    (void)type; (void)key_id_ex1; (void)r1; (void)r2; (void)r3; (void)r4;
    if (!opened) return ERR_STATE;
    callback = proc;
    return (command & 1) ? check_for_update() : RES_SUCCESS;
}

short HFA(short type, unsigned int key_id_ex1, unsigned int action)
{
    (void)type; (void)key_id_ex1;
    if (!opened) return ERR_STATE;
    switch (action) {
    case 1: return check_for_update();
    case 2: return mode == MODE_READY_TO_DOWNLOAD || mode == MODE_READY_TO_INSTALL ? download() : ERR_STATE;
    case 3: return mode == MODE_READY_TO_INSTALL ? install() : ERR_STATE;
    default: return ERR_STATE;
    }
}

short HFB(short type, unsigned int key_id_ex1, const char *user_id, short flag)
{
    (void)type; (void)key_id_ex1; (void)user_id; (void)flag;
    return opened ? RES_SUCCESS : ERR_STATE;
}

void H9A(const char *app_path)
{
    (void)app_path;
}
