/* Stand-in for the Windows C runtime (msvcrt), which is not on these machines: only the two
   console calls that the programs make, _getch and _kbhit, on standard input. */
#include <sys/ioctl.h>
#include <termios.h>
#include <unistd.h>

/* Puts a terminal on standard input into non-canonical mode without echo, keeping its settings
   in saved; returns 0 when standard input is not a terminal. */
static int keys_one_by_one(struct termios *saved)
{
    struct termios t;
    if (tcgetattr(0, saved) != 0)
        return 0;
    t = *saved;
    t.c_lflag &= ~(ICANON | ECHO);
    t.c_cc[VMIN] = 1;
    t.c_cc[VTIME] = 0;
    tcsetattr(0, TCSANOW, &t);
    return 1;
}

/* The next key, without echo and without waiting for Enter; -1 at the end of input. */
int _getch(void)
{
    struct termios saved;
    unsigned char key;
    int tty = keys_one_by_one(&saved);
    ssize_t n = read(0, &key, 1);
    if (tty)
        tcsetattr(0, TCSANOW, &saved);
    return n == 1 ? key : -1;
}

/* Nonzero when a key is waiting, 0 when none is; the key stays there. */
int _kbhit(void)
{
    struct termios saved;
    int waiting = 0;
    int tty = keys_one_by_one(&saved);
    if (ioctl(0, FIONREAD, &waiting) != 0)
        waiting = 0;
    if (tty)
        tcsetattr(0, TCSANOW, &saved);
    return waiting > 0;
}
