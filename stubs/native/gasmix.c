/*
 * Stand-in for the maker's native calculation modules (Mod_*.dll), which cannot be had.
 * Shared mixture helpers: one component table, ideal-gas mixing, a second-virial and a
 * Peng-Robinson real-gas model, low-pressure transport correlations, a water saturation
 * correlation, Wilson-type K-values. These are plain textbook correlations; the numbers are NOT
 * those of the standards that the real modules implement.
 */
#include <math.h>
#include <string.h>
#include "gasmix.h"

/* GasComponent order. M g/mol; Hs kJ/mol (gross, 25 degC); atoms C H O N S; Tc K; pc MPa;
   acentric factor; ideal-gas cp J/(mol K) at 25 degC. Rounded handbook values. */
const comp_t COMP[NCOMP] = {
    {16.043, 890.6, 1, 4, 0, 0, 0, 190.56, 4.599, 0.011, 35.7},   /*  1 CH4 */
    {28.013, 0.0, 0, 0, 0, 2, 0, 126.20, 3.396, 0.037, 29.1},     /*  2 N2 */
    {44.010, 0.0, 1, 0, 2, 0, 0, 304.13, 7.377, 0.224, 37.1},     /*  3 CO2 */
    {30.069, 1560.7, 2, 6, 0, 0, 0, 305.32, 4.872, 0.099, 52.5},  /*  4 C2H6 */
    {44.096, 2219.2, 3, 8, 0, 0, 0, 369.83, 4.248, 0.152, 73.6},  /*  5 C3H8 */
    {58.122, 2877.4, 4, 10, 0, 0, 0, 425.12, 3.796, 0.200, 98.5}, /*  6 n-C4H10 */
    {58.122, 2869.0, 4, 10, 0, 0, 0, 407.80, 3.640, 0.184, 96.8}, /*  7 i-C4H10 */
    {72.149, 3535.8, 5, 12, 0, 0, 0, 469.70, 3.370, 0.252, 120.0},/*  8 n-C5H12 */
    {72.149, 3528.8, 5, 12, 0, 0, 0, 460.40, 3.380, 0.229, 118.9},/*  9 i-C5H12 */
    {86.175, 4194.8, 6, 14, 0, 0, 0, 507.60, 3.025, 0.300, 143.1},/* 10 n-C6H14 */
    {100.202, 4853.4, 7, 16, 0, 0, 0, 540.20, 2.740, 0.350, 165.9},/* 11 n-C7H16 */
    {114.229, 5511.8, 8, 18, 0, 0, 0, 568.70, 2.490, 0.399, 188.7},/* 12 n-C8H18 */
    {128.255, 6171.0, 9, 20, 0, 0, 0, 594.60, 2.290, 0.445, 211.7},/* 13 n-C9H20 */
    {142.282, 6829.8, 10, 22, 0, 0, 0, 617.70, 2.110, 0.490, 234.6},/* 14 n-C10H22 */
    {4.003, 0.0, 0, 0, 0, 0, 0, 5.19, 0.227, -0.390, 20.8},       /* 15 He */
    {39.948, 0.0, 0, 0, 0, 0, 0, 150.69, 4.863, 0.000, 20.8},     /* 16 Ar */
    {2.016, 285.8, 0, 2, 0, 0, 0, 33.19, 1.313, -0.216, 28.8},    /* 17 H2 */
    {31.999, 0.0, 0, 0, 2, 0, 0, 154.58, 5.043, 0.022, 29.4},     /* 18 O2 */
    {28.010, 283.0, 1, 0, 1, 0, 0, 132.85, 3.494, 0.045, 29.1},   /* 19 CO */
    {18.015, 44.0, 0, 2, 1, 0, 0, 647.10, 22.064, 0.344, 33.6},   /* 20 H2O */
    {34.082, 562.0, 0, 2, 0, 0, 1, 373.10, 8.963, 0.090, 34.2},   /* 21 H2S */
    {72.149, 3514.6, 5, 12, 0, 0, 0, 433.80, 3.196, 0.196, 121.6},/* 22 neo-C5H12 */
    {86.175, 4187.3, 6, 14, 0, 0, 0, 497.70, 3.040, 0.280, 144.2},/* 23 i-C6H14 */
    {86.175, 4189.8, 6, 14, 0, 0, 0, 504.60, 3.120, 0.273, 143.1},/* 24 3-C6H14 */
    {86.175, 4177.4, 6, 14, 0, 0, 0, 488.80, 3.080, 0.233, 141.6},/* 25 2,2-C6H14 */
    {86.175, 4185.5, 6, 14, 0, 0, 0, 500.00, 3.130, 0.248, 140.5},/* 26 2,3-C6H14 */
    {28.053, 1411.2, 2, 4, 0, 0, 0, 282.34, 5.041, 0.087, 42.9},  /* 27 C2H4 */
    {42.080, 2058.0, 3, 6, 0, 0, 0, 364.90, 4.600, 0.142, 64.3},  /* 28 C3H6 */
    {56.106, 2716.8, 4, 8, 0, 0, 0, 419.50, 4.020, 0.191, 85.6},  /* 29 1-C4H8 */
    {56.106, 2710.0, 4, 8, 0, 0, 0, 435.50, 4.210, 0.202, 80.3},  /* 30 cis-2-C4H8 */
    {56.106, 2706.4, 4, 8, 0, 0, 0, 428.60, 4.100, 0.205, 87.8},  /* 31 tra-2-C4H8 */
    {56.106, 2700.0, 4, 8, 0, 0, 0, 417.90, 4.000, 0.194, 88.1},  /* 32 i-C4H8 */
    {70.133, 3375.8, 5, 10, 0, 0, 0, 464.80, 3.560, 0.237, 109.6},/* 33 1-C5H10 */
    {40.064, 1942.0, 3, 4, 0, 0, 0, 393.00, 5.470, 0.100, 59.0},  /* 34 C3H4 */
    {54.090, 2594.0, 4, 6, 0, 0, 0, 444.00, 4.500, 0.170, 80.1},  /* 35 1,2-C4H6 */
    {54.090, 2540.8, 4, 6, 0, 0, 0, 425.20, 4.320, 0.195, 79.5},  /* 36 1,3-C4H6 */
    {26.037, 1301.1, 2, 2, 0, 0, 0, 308.30, 6.140, 0.190, 44.0},  /* 37 C2H2 */
    {70.133, 3319.6, 5, 10, 0, 0, 0, 511.70, 4.510, 0.196, 82.9},/* 38 C5H10 */
    {84.159, 3970.0, 6, 12, 0, 0, 0, 532.80, 3.780, 0.230, 109.8},/* 39 5-C6H12 */
    {98.186, 4600.0, 7, 14, 0, 0, 0, 569.50, 3.400, 0.270, 135.0},/* 40 C7H14 */
    {84.159, 3952.9, 6, 12, 0, 0, 0, 553.60, 4.073, 0.211, 106.3},/* 41 c-C6H12 */
    {98.186, 4600.6, 7, 14, 0, 0, 0, 572.10, 3.480, 0.235, 135.0},/* 42 6-C7H14 */
    {112.213, 5260.0, 8, 16, 0, 0, 0, 609.00, 3.100, 0.300, 157.0},/* 43 C8H16 */
    {78.112, 3301.5, 6, 6, 0, 0, 0, 562.05, 4.895, 0.211, 82.4},  /* 44 C6H6 */
    {92.138, 3947.9, 7, 8, 0, 0, 0, 591.75, 4.108, 0.264, 103.6}, /* 45 C7H8 */
    {106.165, 4607.1, 8, 10, 0, 0, 0, 617.20, 3.609, 0.304, 128.4},/* 46 C8H10 */
    {106.165, 4596.3, 8, 10, 0, 0, 0, 630.30, 3.732, 0.310, 133.3},/* 47 o-C8H10 */
    {32.042, 764.1, 1, 4, 1, 0, 0, 512.60, 8.097, 0.565, 44.1},   /* 48 CH3OH */
    {48.109, 1239.4, 1, 4, 0, 0, 1, 470.00, 7.230, 0.153, 50.3},  /* 49 CH3SH */
    {17.031, 383.5, 0, 3, 0, 1, 0, 405.40, 11.333, 0.253, 35.1},  /* 50 NH3 */
    {27.025, 671.5, 1, 1, 0, 1, 0, 456.70, 5.390, 0.410, 35.9},   /* 51 HCN */
    {60.076, 548.2, 1, 0, 1, 0, 1, 378.80, 6.350, 0.097, 41.5},   /* 52 COS */
    {76.143, 1104.5, 1, 0, 0, 0, 2, 552.00, 7.900, 0.111, 45.4},  /* 53 CS2 */
    {20.180, 0.0, 0, 0, 0, 0, 0, 44.40, 2.760, -0.040, 20.8},     /* 54 Ne */
    {64.065, 0.0, 0, 0, 2, 0, 1, 430.80, 7.884, 0.245, 39.9},     /* 55 SO2 */
    {44.013, 0.0, 0, 0, 1, 2, 0, 309.60, 7.245, 0.160, 38.6},     /* 56 N2O */
    {83.798, 0.0, 0, 0, 0, 0, 0, 209.40, 5.502, 0.000, 20.8},     /* 57 Kr */
    {131.293, 0.0, 0, 0, 0, 0, 0, 289.70, 5.842, 0.000, 20.8},    /* 58 Xe */
};

#define T0 298.15           /* reference of h and s: ideal gas at 25 degC and 1 atm */
#define SQ2 1.4142135623730951

/* Composition in mol-% (n components) -> mole fractions y[58]. 201 when negative, not a number
   or the sum is more than 1 mol-% away from 100. */
int gm_read(const double *x, int n, double *y)
{
    double sum = 0;
    int i;
    memset(y, 0, NCOMP * sizeof(double));
    for (i = 0; i < n; i++) {
        if (!(x[i] >= 0)) return 201;
        sum += x[i];
    }
    if (!(fabs(sum - 100.0) <= 1.0)) return 201;
    for (i = 0; i < n; i++) y[i] = x[i] / sum;
    return 0;
}

/* The normalised composition back in mol-% (the xi_conv outputs). */
void gm_write(const double *y, double *out, int n)
{
    int i;
    for (i = 0; i < n; i++) out[i] = 100.0 * y[i];
}

void gm_raw(const double *x, double *out, int n)
{
    memmove(out, x, n * sizeof(double));
}

/* 58 -> 21 components, folded as Gan.ConvertTo21Components folds them. */
void gm_fold21(const double *x, double *x21)
{
    memcpy(x21, x, N21 * sizeof(double));
    x21[CH4] += x[49];
    x21[CO2] += x[55];
    x21[C2H6] += x[26] + x[36] + x[47] + x[50];
    x21[C3H8] += x[27] + x[33] + x[48];
    x21[NC4] += x[28] + x[29] + x[30] + x[31] + x[34] + x[35] + x[51] + x[54];
    x21[NC5] += x[21] + x[32] + x[37] + x[43] + x[52];
    x21[NC6] += x[22] + x[23] + x[24] + x[25] + x[38] + x[40] + x[44];
    x21[NC7] += x[39] + x[41] + x[45] + x[46];
    x21[NC8] += x[42];
    x21[AR] += x[53] + x[56] + x[57];
}

int gm_check_arg(int check)
{
    return (check >= 0 && check <= 2) ? 0 : 205;
}

static int hydrocarbon(int i)
{
    return COMP[i].C > 0 && COMP[i].H > 0 && COMP[i].O == 0 && COMP[i].N == 0 && COMP[i].S == 0;
}

/* Composition range of check 1 (limited) and check 2 (extended): 204 outside. */
int gm_check_comp(const double *y, int check)
{
    double heavy = 0;
    int i;
    for (i = C2H6; i < NCOMP; i++)
        if (hydrocarbon(i)) heavy += y[i];
    if (check == 1 && (y[CH4] < 0.7 || y[N2] > 0.2 || y[CO2] > 0.2 || y[H2] > 0.1 || heavy > 0.2)) return 204;
    if (check == 2 && (y[CH4] < 0.5 || y[N2] > 0.5 || y[CO2] > 0.3 || y[H2] > 0.3 || heavy > 0.4)) return 204;
    return 0;
}

/* A gas state p [MPa], T [K]: 202/203 when not positive, 204 outside the check range. */
int gm_check_state(double p, double T, int check)
{
    if (!(p > 0)) return 202;
    if (!(T > 0)) return 203;
    if (check == 1 && (p > 12 || T < 263.15 || T > 338.15)) return 204;
    if (check == 2 && (p > 30 || T < 213.15 || T > 423.15)) return 204;
    return 0;
}

double gm_M(const double *y)
{
    double M = 0;
    int i;
    for (i = 0; i < NCOMP; i++) M += y[i] * COMP[i].M;
    return M;
}

/* Molar gross and net calorific value [kJ/mol] for the combustion temperature T [K]. */
double gm_Hs(const double *y, double T)
{
    double H = 0;
    int i;
    for (i = 0; i < NCOMP; i++) H += y[i] * COMP[i].Hs;
    return H * 1.001 / (1 + 1e-4 * (T - 288.15));
}

double gm_Hi(const double *y, double T)
{
    double H = 0;
    int i;
    for (i = 0; i < NCOMP; i++) H += y[i] * (COMP[i].Hs - 22.0 * COMP[i].H);
    return H * 1.0001 / (1 + 1e-5 * (T - 288.15));
}

/* Ideal-gas cp [J/(mol K)]: the table value plus a slope that grows with the atom count. */
static double cp_slope(int i)
{
    double atoms = COMP[i].C + COMP[i].H + COMP[i].O + COMP[i].N + COMP[i].S;
    return atoms > 2 ? 0.016 * (atoms - 2) : 0;
}

double gm_cp0(const double *y, double T)
{
    double cp = 0;
    int i;
    for (i = 0; i < NCOMP; i++) cp += y[i] * (COMP[i].cp + cp_slope(i) * (T - T0));
    return cp;
}

/* Kay's rule pseudo-critical data of the mixture. */
static void kay(const double *y, double *Tpc, double *ppc, double *om)
{
    int i;
    *Tpc = *ppc = *om = 0;
    for (i = 0; i < NCOMP; i++) {
        *Tpc += y[i] * COMP[i].Tc;
        *ppc += y[i] * COMP[i].pc;
        *om += y[i] * COMP[i].om;
    }
}

/* Reduced second virial coefficient B pc/(R Tc) of the Pitzer-Abbott correlation. */
static double abbott(double Tr, double om)
{
    return 0.083 - 0.422 / pow(Tr, 1.6) + om * (0.139 - 0.172 / pow(Tr, 4.2));
}

/* Real-gas factor from the second virial coefficient of the pseudo-critical mixture. */
double gm_Zvir(const double *y, double T, double p)
{
    double Tpc, ppc, om, B;
    kay(y, &Tpc, &ppc, &om);
    B = RGAS * Tpc / (ppc * 1e6) * abbott(T / Tpc, om);
    return 1 + B * p * 1e6 / (RGAS * T);
}

double gm_Zcomp(int i, double T, double p)
{
    double B = RGAS * COMP[i].Tc / (COMP[i].pc * 1e6) * abbott(T / COMP[i].Tc, COMP[i].om);
    return 1 + B * p * 1e6 / (RGAS * T);
}

/* Oxygen for stoichiometric combustion, mol O2 per mol gas. */
double gm_O2min(const double *y)
{
    double o2 = 0;
    int i;
    for (i = 0; i < NCOMP; i++) o2 += y[i] * (COMP[i].C + COMP[i].H / 4 + COMP[i].S - COMP[i].O / 2);
    return o2;
}

/* Dry air. */
void gm_air(double *y)
{
    memset(y, 0, NCOMP * sizeof(double));
    y[N2] = 0.78084;
    y[O2] = 0.20946;
    y[AR] = 0.00934;
    y[CO2] = 0.00036;
}

/* Peng-Robinson a(T) with its first two temperature derivatives, and b; van der Waals mixing
   without interaction parameters, or (pseudo) one fluid with Kay's pseudo-critical data. */
static void pr_ab(const double *y, double T, int pseudo, double *a, double *da, double *d2a, double *b)
{
    double S = 0, S1 = 0, S2 = 0, Tc, pc, om, ac, m;
    int i, n = pseudo ? 1 : NCOMP;
    *b = 0;
    for (i = 0; i < n; i++) {
        double w = pseudo ? 1 : y[i];
        if (w == 0) continue;
        if (pseudo) kay(y, &Tc, &pc, &om);
        else { Tc = COMP[i].Tc; pc = COMP[i].pc; om = COMP[i].om; }
        ac = sqrt(0.45724 * RGAS * RGAS * Tc * Tc / (pc * 1e6));
        m = 0.37464 + 1.54226 * om - 0.26992 * om * om;
        S += w * ac * (1 + m * (1 - sqrt(T / Tc)));
        S1 -= w * ac * m / (2 * sqrt(T * Tc));
        S2 += w * ac * m / (4 * sqrt(Tc) * pow(T, 1.5));
        *b += w * 0.07780 * RGAS * Tc / (pc * 1e6);
    }
    *a = S * S;
    *da = 2 * S * S1;
    *d2a = 2 * (S1 * S1 + S * S2);
}

/* Real roots of z^3 + c2 z^2 + c1 z + c0, ascending. */
static int cubic(double c2, double c1, double c0, double *r)
{
    double q = (3 * c1 - c2 * c2) / 9, s = (9 * c2 * c1 - 27 * c0 - 2 * c2 * c2 * c2) / 54;
    double d = q * q * q + s * s;
    if (d >= 0) {
        r[0] = cbrt(s + sqrt(d)) + cbrt(s - sqrt(d)) - c2 / 3;
        return 1;
    } else {
        double th = acos(s / sqrt(-q * q * q)), m = 2 * sqrt(-q);
        r[0] = m * cos((th + 2 * M_PI) / 3) - c2 / 3;
        r[1] = m * cos((th + 4 * M_PI) / 3) - c2 / 3;
        r[2] = m * cos(th / 3) - c2 / 3;
        return 3;
    }
}

/* The state at T [K], p [MPa]. phase: 0 the root of lower Gibbs energy, 1 liquid (smallest
   root), 2 gas (largest root). Returns 206 when no physical root is found. */
int gm_state(const double *y, double T, double p, int phase, int pseudo, state_t *st)
{
    double a, da, d2a, b, P = p * 1e6, RT = RGAS * T, A, B, r[3], Z = 0, gmin = 1e300;
    double M = gm_M(y), v, L, D, dpdT, dpdv, h0 = 0, s0 = 0, cp0 = 0, cv, cp;
    int i, n;
    if (!(T > 0) || !(P > 0) || !(M > 0)) return 206;
    pr_ab(y, T, pseudo, &a, &da, &d2a, &b);
    A = a * P / (RT * RT);
    B = b * P / RT;
    n = cubic(-(1 - B), A - 3 * B * B - 2 * B, -(A * B - B * B - B * B * B), r);
    for (i = 0; i < n; i++) {
        double g;
        if (!(r[i] > B)) continue;
        g = r[i] - 1 - log(r[i] - B) - A / (2 * SQ2 * B) * log((r[i] + (1 + SQ2) * B) / (r[i] + (1 - SQ2) * B));
        if (Z == 0 || (phase == 1 && r[i] < Z) || (phase == 2 && r[i] > Z) || (phase == 0 && g < gmin)) {
            Z = r[i];
            gmin = g;
        }
    }
    if (Z == 0) return 206;
    v = Z * RT / P;
    L = log((v + (1 + SQ2) * b) / (v + (1 - SQ2) * b)) / (2 * SQ2 * b);
    D = v * v + 2 * b * v - b * b;
    dpdT = RGAS / (v - b) - da / D;
    dpdv = -RT / ((v - b) * (v - b)) + 2 * a * (v + b) / (D * D);
    for (i = 0; i < NCOMP; i++) {
        double c = COMP[i].cp, k = cp_slope(i);
        if (y[i] == 0) continue;
        h0 += y[i] * (c * (T - T0) + k / 2 * (T - T0) * (T - T0));
        s0 += y[i] * ((c - k * T0) * log(T / T0) + k * (T - T0) - RGAS * log(y[i]));
        cp0 += y[i] * (c + k * (T - T0));
    }
    s0 -= RGAS * log(p / PN);
    cv = cp0 - RGAS + T * d2a * L;
    cp = cv - T * dpdT * dpdT / dpdv;
    if (!(dpdv < 0) || !(cv > 0)) return 206;
    st->Z = Z;
    st->rhom = 1 / v;
    st->rho = M / 1000 / v;
    st->h = (h0 + (T * da - a) * L + RT * (Z - 1)) / M;
    st->u = st->h - P * v / M;
    st->s = (s0 + RGAS * log(Z - B) + da * L) / M;
    st->cv = cv / M;
    st->cp = cp / M;
    st->cp0 = cp0 / M;
    st->w = sqrt(-v * v * dpdv * cp / cv / (M / 1000));
    st->kappa = -v / P * cp / cv * dpdv;
    st->jt = (-T * dpdT / dpdv - v) / cp * 1e6;
    return 0;
}

/* Pressure [MPa] at T [K] and molar density [mol/m3]. */
double gm_p(const double *y, double T, double rhom)
{
    double a, da, d2a, b, v = 1 / rhom;
    pr_ab(y, T, 0, &a, &da, &d2a, &b);
    return (RGAS * T / (v - b) - a / (v * v + 2 * b * v - b * b)) / 1e6;
}

/* The temperature at p [MPa] where h [kJ/kg] (use_s 0) or s [kJ/(kg K)] (use_s 1) takes the
   target value, by bisection between 80 K and 2000 K; 206 when it is not bracketed. */
int gm_T_from(const double *y, double p, double target, int use_s, double *T)
{
    double lo = 80, hi = 2000, f;
    state_t st;
    int k;
    for (k = 0; k < 80; k++) {
        double mid = k == 0 ? lo : k == 1 ? hi : (lo + hi) / 2;
        if (gm_state(y, mid, p, 0, 0, &st)) return 206;
        f = (use_s ? st.s : st.h) - target;
        if (k == 0 && f > 0) return 206;
        if (k == 1 && f < 0) return 206;
        if (k >= 2) { if (f < 0) lo = mid; else hi = mid; }
    }
    *T = (lo + hi) / 2;
    return 0;
}

/* Dilute-gas viscosity [uPa s]: Thodos' corresponding-states form per component, mixed by
   Herning and Zipperer. */
double gm_eta0(const double *y, double T)
{
    double num = 0, den = 0;
    int i;
    for (i = 0; i < NCOMP; i++) {
        const comp_t *c = &COMP[i];
        double xi, Tr, eta;
        if (y[i] == 0) continue;
        xi = pow(c->Tc, 1.0 / 6) / sqrt(c->M) / pow(c->pc * 1e6 / 101325.0, 2.0 / 3);
        Tr = T / c->Tc;
        eta = (4.610 * pow(Tr, 0.618) - 2.04 * exp(-0.449 * Tr) + 1.94 * exp(-4.058 * Tr) + 0.1) / xi / 10;
        num += y[i] * eta * sqrt(c->M);
        den += y[i] * sqrt(c->M);
    }
    return num / den;
}

/* Viscosity [uPa s] with the Jossi-Stiel-Thodos dense-gas term, and thermal conductivity
   [W/(m K)] from the modified Eucken factor, raised with the viscosity. rhom in mol/m3. */
void gm_transport(const double *y, double T, double rhom, double *eta, double *lambda)
{
    double Tpc, ppc, om, M = gm_M(y), Vc = 0, rr, poly, xi, eta0 = gm_eta0(y, T);
    int i;
    kay(y, &Tpc, &ppc, &om);
    for (i = 0; i < NCOMP; i++)
        Vc += y[i] * (0.2905 - 0.085 * COMP[i].om) * RGAS * COMP[i].Tc / (COMP[i].pc * 1e6);
    rr = rhom * Vc;
    poly = 0.1023 + 0.023364 * rr + 0.058533 * rr * rr - 0.040758 * pow(rr, 3) + 0.0093324 * pow(rr, 4);
    xi = pow(Tpc, 1.0 / 6) / sqrt(M) / pow(ppc * 1e6 / 101325.0, 2.0 / 3);
    *eta = eta0 + (pow(poly, 4) - pow(0.1023, 4)) / xi * 1000;
    *lambda = eta0 * 1e-6 / (M / 1000) * (1.32 * (gm_cp0(y, T) - RGAS) + 1.77 * RGAS) * *eta / eta0;
}

/* Vapour pressure of water [Pa], Antoine form. */
double gm_psat_w(double T)
{
    return exp(23.1964 - 3816.44 / (T - 46.13));
}

/* Saturated water content [mg per m3 at normal conditions] of the gas at T [K], p [MPa]:
   Raoult with a Poynting factor and a virial fugacity coefficient of water in the gas; 205
   below 223.15 K, where this simple form stops being monotonic. */
int gm_water(const double *y, double T, double p, double *c)
{
    const comp_t *w = &COMP[H2O];
    double Tpc, ppc, om, Tc, pc, B, P = p * 1e6, ps = gm_psat_w(T), yw;
    if (!(T >= 223.15) || !(ps < P)) return 205;
    kay(y, &Tpc, &ppc, &om);
    Tc = sqrt(w->Tc * Tpc);
    pc = (w->pc + ppc) / 2 * 1e6;
    B = RGAS * Tc / pc * abbott(T / Tc, (w->om + om) / 2);
    yw = ps * exp(18.0e-6 * (P - ps) / (RGAS * T)) / (P * exp(B * P / (RGAS * T)));
    if (!(yw < 1)) return 205;
    *c = yw * w->M / (RGAS * TN / (PN * 1e6)) * 1000;
    return 0;
}

/* Convergence pressure [MPa] of the K-values: a multiple of the pseudo-critical pressure. */
double gm_pk(const double *y)
{
    double Tpc, ppc, om;
    kay(y, &Tpc, &ppc, &om);
    return 2.5 * ppc;
}

/* Wilson K-values with the Whitson-Torp convergence-pressure correction (K -> 1 at pk). */
void gm_K(double T, double p, double pk, double *K)
{
    double A = p >= pk ? 0 : p > PN ? 1 - pow((p - PN) / (pk - PN), 0.6) : 1;
    int i;
    for (i = 0; i < NCOMP; i++) {
        const comp_t *c = &COMP[i];
        double k = pow(c->pc / pk, A - 1) * (c->pc / p) * exp(5.373 * A * (1 + c->om) * (1 - c->Tc / T));
        K[i] = k < 1e-100 ? 1e-100 : k > 1e100 ? 1e100 : k;
    }
}

/* Rachford-Rice balance at vapour fraction F; rises with T. */
static double rr_f(const double *y, const double *K, double F)
{
    double f = 0;
    int i;
    for (i = 0; i < NCOMP; i++)
        if (y[i] > 0) f += F >= 1 ? y[i] * (1 - 1 / K[i]) : y[i] * (K[i] - 1) / (1 + F * (K[i] - 1));
    return f;
}

/* The temperature [K] between Tmin and 1000 K at which the gas at p [MPa] has the vapour
   fraction F (1 = dew line, 0 = bubble line); K receives the K-values there. */
int gm_quality_T(const double *y, double p, double F, double pk, double Tmin, double *T, double *K)
{
    double lo = Tmin, hi = 1000;
    int k;
    if (!(p > 0) || !(p < pk) || !(lo < hi)) return 206;
    gm_K(lo, p, pk, K);
    if (rr_f(y, K, F) > 0) return 206;
    gm_K(hi, p, pk, K);
    if (rr_f(y, K, F) < 0) return 206;
    for (k = 0; k < 60; k++) {
        *T = (lo + hi) / 2;
        gm_K(*T, p, pk, K);
        if (rr_f(y, K, F) < 0) lo = *T; else hi = *T;
    }
    return 0;
}

/* Vapour fraction of an isothermal flash with the K-values K. */
double gm_rr(const double *y, const double *K)
{
    double sk = 0, sik = 0, lo = 0, hi = 1, F = 0.5;
    int i, k;
    for (i = 0; i < NCOMP; i++) {
        sk += y[i] * K[i];
        sik += y[i] / K[i];
    }
    if (sk <= 1) return 0;
    if (sik <= 1) return 1;
    for (k = 0; k < 100; k++) {
        F = (lo + hi) / 2;
        if (rr_f(y, K, F) > 0) lo = F; else hi = F;
    }
    return F;
}

/* Methane number: 100 for methane, lowered or raised linearly per mol-% of each other
   component (a plain sensitivity model). corrN counts the nitrogen, corrC5 gives C5+ its own
   weight instead of the butanes'. */
static double mn_sens(int i, int corrN, int corrC5)
{
    const comp_t *c = &COMP[i];
    if (i == CH4 || i == H2O) return 0;
    if (c->Hs > 0) {
        if (i == H2) return -1.3;
        if (i == CO) return -0.5;
        if (i == H2S) return -4.0;
        if (!hydrocarbon(i)) return -2.0;
        return c->C == 2 ? -2.0 : c->C == 3 ? -4.0 : c->C == 4 || !corrC5 ? -6.5 : -8.0;
    }
    if (i == CO2) return 1.0;
    if (i == N2) return corrN ? 0.5 : 0;
    return c->C + c->H + c->O + c->N + c->S == 0 ? 0.5 : 0;
}

double gm_mn(const double *y, int corrN, int corrC5)
{
    double mn = 100;
    int i;
    for (i = 0; i < NCOMP; i++) mn += mn_sens(i, corrN, corrC5) * 100 * y[i];
    return mn < 0 ? 0 : mn;
}

/* A stand-in composition for gross calorific value Hs [MJ/m3, 25/0 degC], normal density
   rho_n [kg/m3] and CO2 and H2 in mol-%: the rest is nitrogen and an alkane CnH2n+2 (as CH4,
   C2H6, C3H8) whose amount and carbon number match Hs and rho_n. 205 when none fits. */
int gm_from_HsRho(double Hs, double rho_n, double xCO2, double xH2, double *y)
{
    double xc = xCO2 / 100, xh = xH2 / 100, Zn = 0.9975;
    double h1 = COMP[CH4].Hs, dh = (COMP[C3H8].Hs - h1) / 2;
    double m1 = COMP[CH4].M - COMP[N2].M, dm = (COMP[C3H8].M - COMP[CH4].M) / 2;
    int it;
    memset(y, 0, NCOMP * sizeof(double));
    if (!(Hs > 0) || !(rho_n > 0) || !(xc >= 0) || !(xh >= 0) || !(xc + xh < 1)) return 205;
    for (it = 0; it < 5; it++) {
        double Vm = Zn * RGAS * TN / (PN * 1e6), r1, r2, det, u, w, n;
        r1 = Hs * Vm * 1000 - xh * COMP[H2].Hs;
        r2 = rho_n * Vm * 1000 - xc * COMP[CO2].M - xh * COMP[H2].M - (1 - xc - xh) * COMP[N2].M;
        det = h1 * dm - dh * m1;
        u = (r1 * dm - dh * r2) / det;
        w = (h1 * r2 - m1 * r1) / det;
        if (!(u > 0) || !(w >= 0) || u > 1 - xc - xh + 1e-9) return 205;
        n = 1 + w / u;
        if (n > 3) return 205;
        memset(y, 0, NCOMP * sizeof(double));
        y[CO2] = xc;
        y[H2] = xh;
        y[N2] = fmax(0, 1 - xc - xh - u);
        if (n <= 2) { y[CH4] = u * (2 - n); y[C2H6] = u * (n - 1); }
        else { y[C2H6] = u * (3 - n); y[C3H8] = u * (n - 2); }
        Zn = gm_Zvir(y, TN, PN);
    }
    return 0;
}
