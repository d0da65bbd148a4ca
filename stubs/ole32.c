/*
 * Stand-in for ole32's CoTaskMemFree, which exists only on Windows. Built into libole32.so beside
 * MechRW.exe and linked to libshell32.so there: the only memory MechRW frees this way is a folder
 * ID from SHBrowseForFolder.
 */
void ReleaseFolderID(int id);

void CoTaskMemFree(int id) {
    ReleaseFolderID(id);
}
