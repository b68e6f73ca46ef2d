/* Stand-in for the Windows console functions of kernel32 that whois_cli calls (GetStdHandle,
 * GetConsoleMode, SetConsoleMode), over termios. Built as libkernel32.so beside whois_cli.exe, where
 * Mono finds it for [DllImport("kernel32")]. A handle is a file descriptor; a mode set here lasts only
 * as long as the process, as on a Windows console. */
#include <stdint.h>
#include <stdlib.h>
#include <termios.h>
#include <unistd.h>

#define ENABLE_PROCESSED_INPUT 0x0001
#define ENABLE_LINE_INPUT 0x0002
#define ENABLE_ECHO_INPUT 0x0004

static struct termios original;
static int original_fd = -1;

static void restore(void)
{
    tcsetattr(original_fd, TCSANOW, &original);
}

intptr_t GetStdHandle(uint32_t handle)
{
    switch ((int32_t)handle) {
    case -10: return 0;
    case -11: return 1;
    case -12: return 2;
    default: return -1;
    }
}

int GetConsoleMode(intptr_t handle, uint32_t *mode)
{
    struct termios t;
    if (!isatty((int)handle) || tcgetattr((int)handle, &t) != 0)
        return 0;
    *mode = ((t.c_lflag & ISIG) ? ENABLE_PROCESSED_INPUT : 0) |
            ((t.c_lflag & ICANON) ? ENABLE_LINE_INPUT : 0) |
            ((t.c_lflag & ECHO) ? ENABLE_ECHO_INPUT : 0);
    return 1;
}

int SetConsoleMode(intptr_t handle, uint32_t mode)
{
    struct termios t;
    if (!isatty((int)handle) || tcgetattr((int)handle, &t) != 0)
        return 0;
    if (original_fd < 0) {
        original = t;
        original_fd = (int)handle;
        atexit(restore);
    }
    t.c_lflag = (mode & ENABLE_PROCESSED_INPUT) ? (t.c_lflag | ISIG) : (t.c_lflag & ~ISIG);
    t.c_lflag = (mode & ENABLE_LINE_INPUT) ? (t.c_lflag | ICANON) : (t.c_lflag & ~ICANON);
    t.c_lflag = (mode & ENABLE_ECHO_INPUT) ? (t.c_lflag | ECHO) : (t.c_lflag & ~ECHO);
    return tcsetattr((int)handle, TCSANOW, &t) == 0;
}
