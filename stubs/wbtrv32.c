/*
 * Stand-in for the Btrieve engine's wbtrv32.dll, which exists only on Windows. Built into
 * libwbtrv32.so beside MechRW.exe, where Mono looks for wbtrv32.dll. BTRCALL does the operations
 * that MechanicBTR uses: 0 open, 1 close, 5 get equal, 6 get next, 12 get first (next and first
 * in file order; both return the record's key in the key buffer). Statuses: 0 done, 1 unknown
 * operation, 4 key not found, 9 end of file, 3 file not open, 12 file not found, 21 key buffer
 * too short, 22 data buffer too short.
 *
 * File layout (this stand-in's own, little-endian):
 *   uint32 record length, uint32 number of keys,
 *   then for each key number 0, 1, ...: uint32 offset and uint32 length of the key in a record,
 *   then the records, each of the record length.
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

enum { B_OPEN = 0, B_CLOSE = 1, B_GET_EQUAL = 5, B_GET_NEXT = 6, B_GET_FIRST = 12 };

typedef struct {
    FILE *file;
    uint32_t record_length;
    uint32_t key_count;
    uint32_t (*keys)[2];
    long records_start;
    long position; /* record number of the current record, -1 before the first */
} open_file;

/* The position block holds the open file's state. */
static open_file *state_of(unsigned char *pos_block) {
    open_file *state;
    memcpy(&state, pos_block, sizeof state);
    return state;
}

static short read_record(open_file *state, long number, void *data, short *data_length, unsigned char *record) {
    if (fseek(state->file, state->records_start + number * (long)state->record_length, SEEK_SET) != 0 ||
        fread(record, 1, state->record_length, state->file) != state->record_length)
        return 9;
    if (data != NULL) {
        if (*data_length < (long)state->record_length) return 22;
        memcpy(data, record, state->record_length);
        *data_length = (short)state->record_length;
    }
    state->position = number;
    return 0;
}

static short open_data_file(unsigned char *pos_block, const char *path) {
    FILE *file = fopen(path, "rb");
    if (file == NULL) return 12;
    open_file *state = calloc(1, sizeof *state);
    uint32_t header[2];
    if (fread(header, sizeof header, 1, file) != 1) { fclose(file); free(state); return 12; }
    state->file = file;
    state->record_length = header[0];
    state->key_count = header[1];
    state->keys = calloc(state->key_count ? state->key_count : 1, sizeof *state->keys);
    if (fread(state->keys, sizeof *state->keys, state->key_count, file) != state->key_count) {
        fclose(file); free(state->keys); free(state); return 12;
    }
    state->records_start = ftell(file);
    state->position = -1;
    memcpy(pos_block, &state, sizeof state);
    return 0;
}

static short get_equal(open_file *state, void *data, short *data_length, const char *key, short key_length, short key_number) {
    if (key_number < 0 || (uint32_t)key_number >= state->key_count) return 4;
    uint32_t offset = state->keys[key_number][0], length = state->keys[key_number][1];
    if ((uint32_t)key_length < length) return 4;
    unsigned char *record = malloc(state->record_length);
    short status = 4;
    for (long number = 0; read_record(state, number, NULL, NULL, record) == 0; number++) {
        if (memcmp(record + offset, key, length) == 0) {
            status = read_record(state, number, data, data_length, record);
            break;
        }
    }
    free(record);
    return status;
}

short BTRCALL(short operation, unsigned char *pos_block, void *data, short *data_length,
              char *key, short key_length, short key_number) {
    if (operation == B_OPEN) return open_data_file(pos_block, key);
    open_file *state = state_of(pos_block);
    if (state == NULL) return 3;
    unsigned char *record;
    short status;
    switch (operation) {
    case B_CLOSE:
        fclose(state->file);
        free(state->keys);
        free(state);
        memset(pos_block, 0, sizeof state);
        return 0;
    case B_GET_EQUAL:
        return get_equal(state, data, data_length, key, key_length, key_number);
    case B_GET_FIRST:
    case B_GET_NEXT:
        if (key_number < 0 || (uint32_t)key_number >= state->key_count) return 4;
        if ((uint32_t)key_length < state->keys[key_number][1]) return 21;
        record = malloc(state->record_length);
        status = read_record(state, operation == B_GET_FIRST ? 0 : state->position + 1, data, data_length, record);
        if (status == 0) memcpy(key, record + state->keys[key_number][0], state->keys[key_number][1]);
        free(record);
        return status;
    default:
        return 1;
    }
}
