/* Stand-in for the ART1010 motion card's driver library: no card and no driver exist on these
 * machines. It exports only the calls that Form1 makes, with the signatures that
 * src/Sys/ART1010.vb declares, and drives two simulated axes (X is 1, Y is 2) from the monotonic
 * clock. A move starts at StartSpeed, speeds up at Acceleration to DriveSpeed (a short move peaks
 * lower) and slows down at the same rate to stop nPulseNum pulses from where it began; an S-curve
 * move is driven as a linear one. A speed value v is v * Multiple pulses/s, an acceleration value
 * a is a * 125 * Multiple pulses/s^2. Build: gcc -shared -fPIC -o stubs/libART1010.so stubs/ART1010.c -lm */
#include <math.h>
#include <time.h>

typedef struct { int Multiple, StartSpeed, DriveSpeed, Acceleration, Deceleration, AccelerationK; } DataList;
typedef struct { int AxisNum, LV_DV, Mode, Line_Curve, Direction, nPulseNum; } LCData;

typedef struct {
    DataList dl;
    LCData lc;
    int lp, ep, accofst, dir, total;       /* lp: the counter when the move began */
    double t0, v0, vp, a, ta, tc, td;      /* pulses/s, pulses/s^2; ta, tc, td: seconds speeding up, cruising, slowing down */
} Axis;

static Axis axes[2];

static double now(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec + ts.tv_nsec / 1e9;
}

/* Pulses driven at time t since the move began; *v and *acc get the speed and acceleration then. */
static int moved(const Axis *x, double t, double *v, double *acc)
{
    double u = t - x->t0, d = x->v0 * x->ta + x->a * x->ta * x->ta / 2;
    *v = *acc = 0;
    if (u >= x->ta + x->tc + x->td) return x->total;
    if (u < x->ta) {
        *v = x->v0 + x->a * u; *acc = x->a; d = x->v0 * u + x->a * u * u / 2;
    } else if (u < x->ta + x->tc) {
        *v = x->vp; d += x->vp * (u - x->ta);
    } else {
        u -= x->ta + x->tc;
        *v = x->vp - x->a * u; *acc = -x->a; d += x->vp * x->tc + x->vp * u - x->a * u * u / 2;
    }
    return d < x->total ? (int)d : x->total;
}

static int position(const Axis *x, double t)
{
    double v, acc;
    return x->lp + x->dir * moved(x, t, &v, &acc);
}

int ART1010_CreateDevice(int DeviceID) { return DeviceID == 0 ? 1 : -1; }

int ART1010_ReleaseDevice(int hDevice) { return hDevice == 1; }

int ART1010_SetLP(int hDevice, int AxisNum, int Data)
{
    for (int i = 0; i < 2; i++) if (AxisNum >> i & 1) axes[i].lp += Data - position(&axes[i], now());
    return 1;
}

int ART1010_SetEP(int hDevice, int AxisNum, int Data)
{
    for (int i = 0; i < 2; i++) if (AxisNum >> i & 1) axes[i].ep = Data;
    return 1;
}

int ART1010_SetAccofst(int hDevice, int AxisNum, int Data)
{
    for (int i = 0; i < 2; i++) if (AxisNum >> i & 1) axes[i].accofst = Data;
    return 1;
}

int ART1010_InitLVDV(int hDevice, const DataList *pDL, const LCData *pLC)
{
    for (int i = 0; i < 2; i++) if (pLC->AxisNum >> i & 1) { axes[i].dl = *pDL; axes[i].lc = *pLC; }
    return 1;
}

int ART1010_Start2D(int hDevice)
{
    double t = now();
    for (int i = 0; i < 2; i++) {
        Axis *x = &axes[i];
        double m = x->dl.Multiple, n = x->lc.nPulseNum, v0 = x->dl.StartSpeed * m, a = x->dl.Acceleration * 125.0 * m;
        double vp = fmin(x->dl.DriveSpeed * m, sqrt(v0 * v0 + a * n));
        x->lp = position(x, t);
        x->dir = x->lc.Direction ? 1 : -1;
        x->total = x->lc.nPulseNum;
        x->t0 = t; x->v0 = v0; x->vp = vp; x->a = a;
        x->ta = x->td = (vp - v0) / a;
        x->tc = (n - 2 * (v0 * x->ta + a * x->ta * x->ta / 2)) / vp;
    }
    return 1;
}

/* Each axis in AxisNum slows down from its speed now at its Acceleration and stops. */
int ART1010_DecStop(int hDevice, int AxisNum)
{
    double t = now(), v, acc;
    for (int i = 0; i < 2; i++) {
        Axis *x = &axes[i];
        int p = moved(x, t, &v, &acc);
        if (!(AxisNum >> i & 1) || v == 0) continue;
        x->lp += x->dir * p;
        x->t0 = t; x->vp = v; x->ta = x->tc = 0;
        x->td = (v - x->v0) / x->a;
        x->total = (int)(v * x->td - x->a * x->td * x->td / 2);
    }
    return 1;
}

int ART1010_ReadLP(int hDevice, int AxisNum) { return position(&axes[AxisNum == 2], now()); }

int ART1010_ReadCV(int hDevice, int AxisNum)
{
    Axis *x = &axes[AxisNum == 2];
    double v, acc;
    moved(x, now(), &v, &acc);
    return (int)lround(v / x->dl.Multiple);
}

int ART1010_ReadCA(int hDevice, int AxisNum)
{
    Axis *x = &axes[AxisNum == 2];
    double v, acc;
    moved(x, now(), &v, &acc);
    return (int)lround(acc / (125.0 * x->dl.Multiple));
}
