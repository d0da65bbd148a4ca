/*
 * Stand-in for the two shell32 calls behind MechRW's folder picker, which exist only on Windows.
 * Built into libshell32.so beside MechRW.exe. SHBrowseForFolder shows a folder chooser (zenity)
 * and returns an ID for the chosen folder, 0 on Cancel; SHGetPathFromIDList writes that folder's
 * path; ole32's CoTaskMemFree (libole32.so) releases the ID through ReleaseFolderID. IDs are small
 * numbers, so they fit the Integer that the Declares use.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define MAX_PATH 260
#define FOLDER_IDS 64

static char *folders[FOLDER_IDS];

int SHBrowseForFolder(void *browse_info) {
    (void)browse_info;
    char path[4096];
    FILE *chooser = popen("zenity --file-selection --directory 2>/dev/null", "r");
    if (chooser == NULL) return 0;
    int got = fgets(path, sizeof path, chooser) != NULL;
    if (pclose(chooser) != 0 || !got) return 0;
    path[strcspn(path, "\n")] = '\0';
    for (int id = 1; id <= FOLDER_IDS; id++) {
        if (folders[id - 1] == NULL) {
            folders[id - 1] = strdup(path);
            return id;
        }
    }
    return 0;
}

int SHGetPathFromIDList(int id, char *buffer) {
    if (id < 1 || id > FOLDER_IDS || folders[id - 1] == NULL) return 0;
    strncpy(buffer, folders[id - 1], MAX_PATH - 1);
    buffer[MAX_PATH - 1] = '\0';
    return 1;
}

void ReleaseFolderID(int id) {
    if (id < 1 || id > FOLDER_IDS) return;
    free(folders[id - 1]);
    folders[id - 1] = NULL;
}
