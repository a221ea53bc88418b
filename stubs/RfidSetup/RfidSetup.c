/*
 * Stand-in for the native RfidSetup library (RfidMap\RfidSetup.dll) that ManDataSetup in
 * H680Protocol calls. It keeps the reader's setup image with the named fields SetupCommand.vb
 * lists, and the reader's release table; values go in and out as hex text, two digits a byte.
 * Numbers are big-endian, as the callers send them. Reached under Mono through the dllmap in
 * H680Protocol.dll.config. The simulated reader (stubs/HidDLL) reads id_reader at offset 0 and
 * id_plant at offset 4 of this image.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

enum { BOOL_T, BYTE_T, SHORT_T, INT_T, STRING_T, TABLE_T, ARRAY_T, NO_T }; /* SetupCommand.DefinitionType */

typedef struct { char name[48]; int offset, size, type, table; } Field;

#define MAX_FIELDS 800
#define TABLE_SIZE 22
static Field fields[MAX_FIELDS];
static int nfields, size_image, error_code;
static unsigned char image[4096], table_info[TABLE_SIZE];
static const char *dll_release = "1.0 stand-in";

static void add(const char *name, int size, int type) {
    Field *f = &fields[nfields++];
    snprintf(f->name, sizeof f->name, "%s", name);
    f->offset = size_image; f->size = size; f->type = type; f->table = 0;
    size_image += size;
}

static void add_table(const char *name, int offset, int size, int type) {
    Field *f = &fields[nfields++];
    snprintf(f->name, sizeof f->name, "%s", name);
    f->offset = offset; f->size = size; f->type = type; f->table = 1;
}

static void init(void) {
    char n[48];
    static const char *en[] = { "enable_msg_stby_user", "enable_msg_ora", "enable_msg_data", "enable_msg_in1",
        "enable_msg_in2", "enable_msg_out1", "enable_msg_out2", "enable_msg_cmd1", "enable_msg_cmd2", "enable_msg_rdr" };
    static const char *msg[] = { "msg_input_1_off", "msg_input_1_on", "msg_input_2_off", "msg_input_2_on",
        "msg_out_1_off", "msg_out_1_on", "msg_out_2_off", "msg_out_2_on", "msg_command_1", "msg_command_2",
        "msg_stby_up", "msg_stby_down", "msg_pre_time", "msg_cnt_time", "msg_rdr_up", "msg_rdr_down" };
    static const char *times[] = { "time_a_start", "time_a_stop", "time_b_start", "time_b_stop" };
    int i, j;
    if (nfields) return;
    add("id_reader", 2, SHORT_T);
    add("id_UService", 2, SHORT_T);
    add("id_plant", 4, INT_T);
    add("sect_block_work", 1, BYTE_T);
    add("setup_password", 16, STRING_T);
    add("setup_flash.en_log", 1, BOOL_T);
    add("setup_flash.en_blk_list", 1, BOOL_T);
    add("setup_flash.total_flash", 4, INT_T);
    for (i = 0; i < 10; i++) add(en[i], 1, BOOL_T);
    for (i = 0; i < 16; i++) add(msg[i], 16, STRING_T);
    for (i = 0; i < 16; i++) { snprintf(n, sizeof n, "n_key_array[%d]", i); add(n, 6, ARRAY_T); }
    for (i = 0; i < 32; i++) {
        snprintf(n, sizeof n, "rule[%d].rule_desc", i); add(n, 16, STRING_T);
        snprintf(n, sizeof n, "rule[%d].enabled", i); add(n, 1, BOOL_T);
        snprintf(n, sizeof n, "rule[%d].disable_start_valid_date", i); add(n, 1, BOOL_T);
        snprintf(n, sizeof n, "rule[%d].disable_end_valid_date", i); add(n, 1, BOOL_T);
        snprintf(n, sizeof n, "rule[%d].out_1_enable", i); add(n, 1, BOOL_T);
        snprintf(n, sizeof n, "rule[%d].out_2_enable", i); add(n, 1, BOOL_T);
        snprintf(n, sizeof n, "rule[%d].units_cost", i); add(n, 2, SHORT_T);
        snprintf(n, sizeof n, "rule[%d].time_slot", i); add(n, 8, ARRAY_T);
    }
    for (i = 0; i < 32; i++) {
        snprintf(n, sizeof n, "time_slot[%d].week_day", i); add(n, 1, BYTE_T);
        for (j = 0; j < 4; j++) {
            snprintf(n, sizeof n, "time_slot[%d].%s.hr", i, times[j]); add(n, 1, BYTE_T);
            snprintf(n, sizeof n, "time_slot[%d].%s.min", i, times[j]); add(n, 1, BYTE_T);
        }
    }
    for (i = 0; i < 2; i++) {
        snprintf(n, sizeof n, "setup_inout[%d].mode_rif_in", i); add(n, 1, BYTE_T);
        snprintf(n, sizeof n, "setup_inout[%d].preset_timing_out", i); add(n, 2, SHORT_T);
        snprintf(n, sizeof n, "setup_inout[%d].pre_timing_out", i); add(n, 2, SHORT_T);
    }
    /* the release table the reader sends: major, minor, beta, debug, setup major, setup minor, text */
    add_table("table_info_device", 0, TABLE_SIZE, TABLE_T);
    add_table("release_major", 0, 1, BYTE_T);
    add_table("release_minor", 1, 1, BYTE_T);
    add_table("release_beta", 2, 1, BYTE_T);
    add_table("release_debug", 3, 1, BYTE_T);
    add_table("release_setup_major", 4, 1, BYTE_T);
    add_table("release_setup_minor", 5, 1, BYTE_T);
    add_table("release_txt_release", 6, 16, STRING_T);
    add_table("dll_release", -1, 0, STRING_T);
}

static Field *find(const char *name) {
    int i;
    init();
    for (i = 0; name && i < nfields; i++)
        if (strcmp(fields[i].name, name) == 0) return &fields[i];
    return NULL;
}

static int from_hex(const char *hex, int len, unsigned char *out, int max) {
    int n = 0;
    unsigned int b;
    for (; len >= 2 && n < max && sscanf(hex, "%2x", &b) == 1; hex += 2, len -= 2) out[n++] = (unsigned char)b;
    return n;
}

static void to_hex(const unsigned char *in, int n, char *out) {
    int i;
    for (i = 0; i < n; i++) sprintf(out + 2 * i, "%02X", in[i]);
    out[2 * n] = 0;
}

int lengthSetup(void) { init(); return size_image; }

int getError(void) { return error_code; }

int getTypeData(char **cmd) {
    Field *f = find(*cmd);
    error_code = f == NULL;
    return f ? f->type : NO_T;
}

char *getListCommand(void) {
    int i, len = 1;
    char *list;
    init();
    for (i = 0; i < nfields; i++) len += strlen(fields[i].name) + 1;
    list = malloc(len);   /* the caller's marshaller frees it */
    list[0] = 0;
    for (i = 0; i < nfields; i++) { strcat(list, fields[i].name); strcat(list, ";"); }
    error_code = 0;
    return list;
}

/* Writes the hex text m2 (len characters) into the field m1; numbers are right-aligned. */
int executeWrite(char **m1, char **m2, int len, int *type) {
    unsigned char v[256], *dst;
    int n, i;
    Field *f = find(*m1);
    error_code = 1;
    if (f == NULL || f->offset < 0 || *m2 == NULL) return 0;
    n = from_hex(*m2, len < (int)strlen(*m2) ? len : (int)strlen(*m2), v, sizeof v);
    dst = (f->table ? table_info : image) + f->offset;
    memset(dst, 0, f->size);
    if (f->type == BOOL_T) {
        for (i = 0; i < n; i++) if (v[i]) dst[0] = 1;
    } else if (f->type == BYTE_T || f->type == SHORT_T || f->type == INT_T) {
        for (i = 0; i < n && i < f->size; i++) dst[f->size - 1 - i] = v[n - 1 - i];
    } else {
        memcpy(dst, v, n < f->size ? n : f->size);
    }
    *type = f->type;
    error_code = 0;
    return n < f->size ? n : f->size;
}

/* Reads the field m1: raw bytes into m2, hex text into ret, at most len bytes; strings end at NUL. */
int executeRead(char **m1, char **m2, char **ret, int len, int *type) {
    const unsigned char *src;
    int n, i;
    Field *f = find(*m1);
    error_code = 1;
    if (f == NULL || *ret == NULL) return 0;
    src = f->offset < 0 ? (const unsigned char *)dll_release : (f->table ? table_info : image) + f->offset;
    n = f->offset < 0 ? (int)strlen(dll_release) : f->size;
    if (f->type == STRING_T) for (i = 0; i < n; i++) if (src[i] == 0) { n = i; break; }
    if (n > len) n = len;
    if (n * 2 > (int)strlen(*ret)) n = strlen(*ret) / 2;
    to_hex(src, n, *ret);
    /* Mono hands strings back as UTF-8: a byte above 127 alone is not one, so it goes as '?' */
    if (*m2 != NULL && (int)strlen(*m2) >= n) {
        for (i = 0; i < n; i++) (*m2)[i] = src[i] < 0x80 ? (char)src[i] : '?';
        (*m2)[n] = 0;
    }
    *type = f->type;
    error_code = 0;
    return n;
}

/* The whole image as hex text into data (room for 2 * lengthSetup() digits); returns its length. */
int readAllSetup(char **data) {
    init();
    error_code = 1;
    if (*data == NULL || (int)strlen(*data) < 2 * size_image) return 0;
    to_hex(image, size_image, *data);
    error_code = 0;
    return size_image;
}

/* Replaces the image with the hex text in data; returns the bytes taken. */
int writeAllSetup(char **data) {
    int n;
    init();
    error_code = 1;
    if (*data == NULL) return 0;
    n = from_hex(*data, strlen(*data), image, size_image);
    error_code = 0;
    return n;
}
