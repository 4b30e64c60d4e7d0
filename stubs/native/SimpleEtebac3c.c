/* Stand-in for SimpleEtebac3c, the ETEBAC3 library that drives an X.25 line or modem
 * (ZaldaLix_ETEBAC3.vb). The line and the bank's server are not rebuilt: an exchange "calls" a
 * local bank folder instead, named by the environment variable ETEBAC3_BANK (default
 * "etebac3_bank" in the current folder). A send (parameter card starting with 'A') copies the
 * file there, one record of the card's length (characters 5 to 8) a line; a receive fetches the
 * file of the same name from there. The steps are reported through the notification callback
 * (301 call, 302 parameter card, 303 answer, 304 transfer, 307/308 each record, 310 end, 309
 * hang-up) and end in the codes of the ETEBAC3 line (0, 2xx, 2100-2420).
 * Built into libSimpleEtebac3c.so beside the program; App.config maps the stdcall names. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <errno.h>
#include <pthread.h>
#include <sys/stat.h>

#define MAX_CONTEXTS 64
#define MAX_FILES 16
#define THREAD_BASE 1000

#define OK 0
#define SERVER_UNREACHABLE 204
#define BAD_RECORD_SIZE 205
#define EMPTY_FILE 207
#define FILE_NOT_FOUND 208
#define LINE_CUT 209
#define STOPPED 210
#define INVALID_PARAMETER 230
#define NO_SERVER_ADDRESS 232
#define INVALID_CONTEXT 247
#define BAD_CARD_LENGTH 2100
#define UNKNOWN_DIRECTION 2102
#define BAD_RECORD_LENGTH 2110
#define FILE_NOT_AVAILABLE 2400

typedef int (*notification)(int source, int evt, int cr, const char *message);

struct file_info {
    char *card, *name, *type;
    int format;
};

struct context {
    int used;
    int files_count;
    struct file_info files[MAX_FILES];
    char *remote, *local, *user_data, *facilities, *init;
    int user_data_length, facilities_length;
    int comm_type, comm_number, comm_port, max_number, keep_alive;
    int watchdog, timers[4];
    int debug, notif_level, number;
    char *debug_file;
    notification callback;
    pthread_t thread;
    int running;
    volatile int terminated, stop;
    int code, internal;
};

static struct context contexts[MAX_CONTEXTS];
static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;

static struct context *get(int handle)
{
    return handle >= 1 && handle <= MAX_CONTEXTS && contexts[handle - 1].used ? &contexts[handle - 1] : NULL;
}

static void set_text(char **field, const char *value)
{
    free(*field);
    *field = value ? strdup(value) : NULL;
}

static char *unix_path(const char *path)
{
    char *copy = strdup(path ? path : ""), *p;
    for (p = copy; *p; p++)
        if (*p == '\\') *p = '/';
    return copy;
}

static void notify(struct context *c, int evt, int cr, const char *message)
{
    if (c->debug && c->debug_file) {
        char *name = unix_path(c->debug_file);
        FILE *f = fopen(name, "a");
        free(name);
        if (f) {
            fprintf(f, "%d,%d,%s\n", evt, cr, message);
            fclose(f);
        }
    }
    if (c->callback) c->callback(0, evt, cr, message);
}

/* The record length of a card (characters 5 to 8), or 0. */
static int record_length(const char *card)
{
    int i, n = 0;
    if (!card || strlen(card) < 8) return 0;
    for (i = 4; i < 8; i++) {
        if (card[i] < '0' || card[i] > '9') return 0;
        n = n * 10 + card[i] - '0';
    }
    return n;
}

static int check_card(const char *card)
{
    if (!card || strlen(card) != 80) return BAD_CARD_LENGTH;
    if (card[0] != 'A' && card[0] != 'R') return UNKNOWN_DIRECTION;
    if (record_length(card) == 0) return BAD_RECORD_LENGTH;
    return OK;
}

/* The bank folder's copy of a file: same name, in the bank folder. */
static char *bank_file(const char *bank, const char *file)
{
    char *name = unix_path(file), *base = strrchr(name, '/'), *full;
    base = base ? base + 1 : name;
    full = malloc(strlen(bank) + strlen(base) + 2);
    sprintf(full, "%s/%s", bank, base);
    free(name);
    return full;
}

/* Sends a file as records of length bytes, each a line of the bank's copy. */
static int send_file(struct context *c, struct file_info *f, const char *bank, int length)
{
    char *name = unix_path(f->name), *target = bank_file(bank, f->name), *record = malloc(length);
    FILE *in = fopen(name, "rb"), *out = NULL;
    size_t n;
    int code = OK;
    if (!in) code = FILE_NOT_FOUND;
    else if (!(out = fopen(target, "wb"))) code = LINE_CUT;
    while (code == OK && (n = fread(record, 1, length, in)) > 0) {
        if (c->stop) code = STOPPED;
        else if (fwrite(record, 1, n, out) != n || fputs("\r\n", out) < 0) code = LINE_CUT;
        else notify(c, 307, 0, "Enregistrement envoyé");
    }
    if (code == LINE_CUT) c->internal = errno;
    if (in) fclose(in);
    if (out && fclose(out) != 0 && code == OK) code = LINE_CUT;
    free(record);
    free(name);
    free(target);
    return code;
}

/* Fetches the bank's file of the same name, a record a line. */
static int receive_file(struct context *c, struct file_info *f, const char *bank)
{
    char *name = unix_path(f->name), *source = bank_file(bank, f->name), line[4096];
    FILE *in = fopen(source, "rb"), *out = NULL;
    int code = OK;
    if (!in) code = FILE_NOT_AVAILABLE;
    else if (!(out = fopen(name, "wb"))) {
        code = LINE_CUT;
        c->internal = errno;
    }
    while (code == OK && fgets(line, sizeof line, in)) {
        size_t n = strlen(line);
        if (c->stop) code = STOPPED;
        else if (fwrite(line, 1, n, out) != n) code = LINE_CUT;
        else if (line[n - 1] == '\n' || feof(in)) notify(c, 308, 0, "Enregistrement reçu");
    }
    if (in) fclose(in);
    if (out && fclose(out) != 0 && code == OK) code = LINE_CUT;
    free(name);
    free(source);
    return code;
}

static int exchange_file(struct context *c, struct file_info *f, const char *bank)
{
    struct stat st;
    int code = check_card(f->card);
    notify(c, 302, 0, "Envoi de la carte paramètre");
    notify(c, 302, code, "Carte paramètre transmise");
    if (code != OK) return code;
    notify(c, 303, 0, "Attente de la réponse du serveur");
    notify(c, 303, 0, "Réponse du serveur reçue");
    if (c->stop) return STOPPED;
    notify(c, 304, 0, "Début du transfert");
    if (f->card[0] == 'A') {
        char *name = unix_path(f->name);
        code = stat(name, &st) != 0 ? FILE_NOT_FOUND : st.st_size == 0 ? EMPTY_FILE
             : st.st_size % record_length(f->card) != 0 ? BAD_RECORD_SIZE
             : send_file(c, f, bank, record_length(f->card));
        free(name);
    } else {
        code = receive_file(c, f, bank);
    }
    notify(c, 310, code, "Fin du transfert");
    return code;
}

static int exchange(struct context *c)
{
    const char *bank = getenv("ETEBAC3_BANK");
    char message[512], number[256];
    struct stat st;
    int i, code = OK;
    const char *at;
    if (!bank || !*bank) bank = "etebac3_bank";
    c->code = c->internal = 0;
    at = c->remote ? strchr(c->remote, '@') : NULL;
    snprintf(number, sizeof number, "%.*s", at ? (int)(at - c->remote) : (int)strlen(c->remote ? c->remote : ""), c->remote ? c->remote : "");
    snprintf(message, sizeof message, "Appel %s@%s", at ? at + 1 : "", number);
    notify(c, 301, 0, message);
    if (number[0] == 0) code = NO_SERVER_ADDRESS;
    else if (stat(bank, &st) != 0 || !S_ISDIR(st.st_mode)) code = SERVER_UNREACHABLE;
    notify(c, 301, code, "Connexion");
    for (i = 0; code == OK && i < c->files_count; i++) {
        if (!c->files[i].card || !c->files[i].name) continue;
        code = exchange_file(c, &c->files[i], bank);
    }
    notify(c, 309, 0, "Déconnexion");
    c->code = code;
    return code;
}

static void *exchange_thread(void *argument)
{
    struct context *c = argument;
    exchange(c);
    c->terminated = 1;
    return NULL;
}

static void join(struct context *c)
{
    if (c->running) {
        pthread_join(c->thread, NULL);
        c->running = 0;
    }
}

int VEtb3InitLibraries(void) { return OK; }

int VEtb3AllocContext(void)
{
    int i, handle = 0;
    pthread_mutex_lock(&lock);
    for (i = 0; i < MAX_CONTEXTS && !handle; i++) {
        if (!contexts[i].used) {
            memset(&contexts[i], 0, sizeof contexts[i]);
            contexts[i].used = 1;
            contexts[i].files_count = 1;
            handle = i + 1;
        }
    }
    pthread_mutex_unlock(&lock);
    return handle;
}

int VEtb3FreeContext(int handle)
{
    struct context *c = get(handle);
    int i;
    if (!c) return INVALID_CONTEXT;
    join(c);
    for (i = 0; i < MAX_FILES; i++) {
        free(c->files[i].card);
        free(c->files[i].name);
        free(c->files[i].type);
    }
    free(c->remote);
    free(c->local);
    free(c->user_data);
    free(c->facilities);
    free(c->init);
    free(c->debug_file);
    c->used = 0;
    return OK;
}

/* Runs the exchange in a thread; returns the thread's handle, 0 on failure. */
int VEtb3AsynchronousFilesExchange(int handle, int callback)
{
    struct context *c = get(handle);
    if (!c) return 0;
    join(c);
    c->stop = 0;
    c->terminated = 0;
    if (pthread_create(&c->thread, NULL, exchange_thread, c) != 0) return 0;
    c->running = 1;
    return handle + THREAD_BASE;
}

int IsThreadTerminated(int thread)
{
    struct context *c = get(thread - THREAD_BASE);
    return !c || !c->running || c->terminated;
}

int VEtb3FreeComm(int handle)
{
    struct context *c = get(handle);
    if (!c) return INVALID_CONTEXT;
    join(c);
    return OK;
}

int StopThread(int handle, int thread)
{
    struct context *c = get(handle);
    if (!c || thread != handle + THREAD_BASE) return INVALID_CONTEXT;
    c->stop = 1;
    join(c);
    return OK;
}

int VEtb3SetFilesInfoNumber(int handle, int count)
{
    struct context *c = get(handle);
    if (!c) return INVALID_CONTEXT;
    if (count < 1 || count > MAX_FILES) return INVALID_PARAMETER;
    c->files_count = count;
    return OK;
}

int VEtb3SetDebug(int handle, int debug)
{
    struct context *c = get(handle);
    if (!c) return INVALID_CONTEXT;
    c->debug = debug;
    return OK;
}

int VEtb3SetDebugFile(int handle, const char *file)
{
    struct context *c = get(handle);
    if (!c) return INVALID_CONTEXT;
    set_text(&c->debug_file, file);
    return OK;
}

int VEtb3SetNotifCallBack(int handle, notification callback)
{
    struct context *c = get(handle);
    if (!c) return INVALID_CONTEXT;
    c->callback = callback;
    return OK;
}

int VEtb3SetNotifLevel(int handle, int level)
{
    struct context *c = get(handle);
    if (!c) return INVALID_CONTEXT;
    c->notif_level = level;
    return OK;
}

int VEtb3SetNumber(int handle, int number)
{
    struct context *c = get(handle);
    if (!c) return INVALID_CONTEXT;
    c->number = number;
    return OK;
}

/* The file slot index of a context, or NULL. */
static struct file_info *slot(int handle, int index)
{
    struct context *c = get(handle);
    return c && index >= 0 && index < c->files_count ? &c->files[index] : NULL;
}

#define SLOT_OR_FAIL(f) \
    struct file_info *f = slot(handle, index); \
    if (!f) return get(handle) ? INVALID_PARAMETER : INVALID_CONTEXT

int VEtb3SetCarteAppel(int handle, int index, const char *card)
{
    SLOT_OR_FAIL(f);
    set_text(&f->card, card);
    return OK;
}

int VEtb3SetFileName(int handle, int index, const char *name)
{
    SLOT_OR_FAIL(f);
    set_text(&f->name, name);
    return OK;
}

int VEtb3SetFileType(int handle, int index, const char *type)
{
    SLOT_OR_FAIL(f);
    set_text(&f->type, type);
    return OK;
}

int VEtb3SetDataFormat(int handle, int index, int format)
{
    SLOT_OR_FAIL(f);
    f->format = format;
    return OK;
}

int VEtb3SetCommParams(int handle, const char *remote, const char *local, int user_data_length,
                       const char *user_data, int facilities_length, const char *facilities,
                       const char *init)
{
    struct context *c = get(handle);
    if (!c) return INVALID_CONTEXT;
    set_text(&c->remote, remote);
    set_text(&c->local, local);
    set_text(&c->user_data, user_data);
    set_text(&c->facilities, facilities);
    set_text(&c->init, init);
    c->user_data_length = user_data_length;
    c->facilities_length = facilities_length;
    return OK;
}

int VEtb3SetCommTimers(int handle, int watchdog, int t1, int t2, int t3, int t4)
{
    struct context *c = get(handle);
    if (!c) return INVALID_CONTEXT;
    c->watchdog = watchdog;
    c->timers[0] = t1;
    c->timers[1] = t2;
    c->timers[2] = t3;
    c->timers[3] = t4;
    return OK;
}

int VEtb3SetCommSettings(int handle, int type, int number, int port, int max_number)
{
    struct context *c = get(handle);
    if (!c) return INVALID_CONTEXT;
    c->comm_type = type;
    c->comm_number = number;
    c->comm_port = port;
    c->max_number = max_number;
    return OK;
}

int VEtb3GetCommErrors(int handle, int *code, int *internal)
{
    struct context *c = get(handle);
    if (!c) return INVALID_CONTEXT;
    *code = c->code;
    *internal = c->internal;
    return OK;
}

int VEtb3SetCommKeepConnectionAlive(int handle, int keep)
{
    struct context *c = get(handle);
    if (!c) return INVALID_CONTEXT;
    c->keep_alive = keep;
    return OK;
}
