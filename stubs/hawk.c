/* Stand-in for hawk.dll, the driver of a Motor Hawk stepper board, which no machine here has.
 * It is not the board: it acts as one Motor Hawk board with its stepper, holding only the eight
 * functions that Form1 calls. A move counts down with the time since it started, one step per
 * interval, the interval taken as milliseconds per step. Once Sys_CloseAllDevices has closed the
 * devices, every motor call fails (returns 1) until Sys_Initialise opens them again.
 * Build: gcc -shared -fPIC -o libhawk.so hawk.c
 * Mono finds libhawk.so for DllImport("hawk.dll") beside the exe or on LD_LIBRARY_PATH. */
#include <time.h>

static int direction, interval, step_mode, power;
static int move_steps;
static int closed;
static double move_start;

static double now_ms(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec * 1000.0 + t.tv_nsec / 1e6;
}

int Sys_Initialise(void) { closed = 0; return 1; }   /* devices found */

int Sys_GetMotorHawkCount(void) { return 1; }   /* Motor Hawk boards found */

int Sys_CloseAllDevices(void) { closed = 1; return 0; }

int Motor_SetType(int board, int type) { return closed; }

int Motor_SetStepper(int board, int dir, int ms, int mode, int pwr)
{
    if (closed)
        return 1;
    direction = dir;
    interval = ms;
    step_mode = mode;
    power = pwr;
    return 0;
}

int Motor_RunSteps(int board, int steps)
{
    if (closed)
        return 1;
    move_steps = steps;
    move_start = now_ms();
    return 0;
}

int Motor_GetStepsRemaining(int board, int *remaining)
{
    if (closed)
        return 1;
    int done = (int)((now_ms() - move_start) / (interval > 0 ? interval : 1));
    *remaining = done < move_steps ? move_steps - done : 0;
    return 0;
}

int Motor_StopStepper(int board)
{
    if (closed)
        return 1;
    move_steps = 0;
    return 0;
}
