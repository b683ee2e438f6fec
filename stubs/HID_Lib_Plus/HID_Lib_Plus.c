/* STAND-IN for the native HID_Lib_Plus.dll and its two USB LED boards, which do not exist here.
 * A board is attached while the file "<vendor_id>_<product_id>_<board>_<p3>" (the four
 * DeviceTest/OpenDevice arguments in decimal) exists in the folder named by HID_LIB_DIR. Each
 * feature report sent to an open board is appended to its file as one line of hex bytes. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

#define MAX_HANDLES 16

static char *open_boards[MAX_HANDLES + 1]; /* handle N uses slot N; slot 0 is never used */

static void board_path(char *path, size_t size, int vendor_id, int product_id, short board, short p3)
{
    const char *dir = getenv("HID_LIB_DIR");
    snprintf(path, size, "%s/%d_%d_%d_%d", dir ? dir : ".", vendor_id, product_id, board, p3);
}

int HID_DeviceTest(int vendor_id, int product_id, short board, short p3)
{
    char path[4096];
    board_path(path, sizeof path, vendor_id, product_id, board, p3);
    return access(path, F_OK) == 0;
}

int HID_OpenDevice(int vendor_id, int product_id, short board, short p3)
{
    char path[4096];
    board_path(path, sizeof path, vendor_id, product_id, board, p3);
    if (access(path, F_OK) != 0)
        return 0;
    for (int handle = 1; handle <= MAX_HANDLES; handle++) {
        if (open_boards[handle] == NULL) {
            open_boards[handle] = strdup(path);
            return handle;
        }
    }
    return 0;
}

int HID_CloseDevice(int handle)
{
    if (handle < 1 || handle > MAX_HANDLES || open_boards[handle] == NULL)
        return 0;
    free(open_boards[handle]);
    open_boards[handle] = NULL;
    return 1;
}

int HID_SetFeature(int handle, const unsigned char *bytes, int length)
{
    if (handle < 1 || handle > MAX_HANDLES || open_boards[handle] == NULL)
        return 0;
    if (access(open_boards[handle], F_OK) != 0)
        return 0;
    FILE *board = fopen(open_boards[handle], "a");
    if (board == NULL)
        return 0;
    for (int i = 0; i < length; i++)
        fprintf(board, i ? " %02X" : "%02X", bytes[i]);
    fputc('\n', board);
    fclose(board);
    return 1;
}
