/*
 * Stand-in for the maker's native calculation modules (Mod_*.dll), which cannot be had.
 * The entry points that GasCalc declares, with their argument layouts; every module name's
 * library holds all of them. Each output is computed from the inputs with the plain textbook
 * correlations of gasmix.c; the numbers are NOT those of the standards the real modules
 * implement. Error codes: 201 composition, 202 pressure, 203 temperature, 204 outside the range
 * of check 1 or 2, 205 other input out of range, 206 no solution (texts in Fehlermeldungen.xml);
 * the GasProp2016 entries write 4100, 4098 and 4097 instead.
 */
#include <math.h>
#include <string.h>
#include "gasmix.h"

#define VM_N (RGAS * TN / (PN * 1e6))   /* ideal molar volume at normal conditions, m3/mol */

/* Reads a composition of n components in mol-% and writes the normalised one to conv. */
static int prep(const double *x, int n, short check, double *y, double *conv)
{
    int e = gm_read(x, n, y);
    if (e) gm_raw(x, conv, n); else gm_write(y, conv, n);
    return e ? e : gm_check_arg(check);
}

/* The same for a 58-component array that the module folds to 21 components. */
static int prep58to21(const double *x58, short check, double *y, double *conv21)
{
    double x21[N21];
    gm_fold21(x58, x21);
    return prep(x21, N21, check, y, conv21);
}

static double rho_n(const double *y)
{
    return PN * 1e6 * gm_M(y) / 1000 / (gm_Zvir(y, TN, PN) * RGAS * TN);
}

/* Molar density [mol/m3] at normal conditions and at T [K], 1 atm. */
static double rhom_at(const double *y, double T)
{
    return PN * 1e6 / (gm_Zvir(y, T, PN) * RGAS * T);
}

/* ---------------------------------------------------------------- Mod_Combustion */

/* Products of burning one mole of gas with lambda times the stoichiometric dry air plus the
   humidity phi [%] at pamb [hPa], Tamb [K]; nair receives the stoichiometric dry air. */
static int burn(const double *y, double lambda, double phi, double pamb, double Tamb, double *prod, double *nair, double *xw)
{
    double air[NCOMP], o2 = gm_O2min(y), ps;
    int i;
    if (!(pamb > 0)) return 202;
    if (!(Tamb > 0)) return 203;
    if (!(lambda >= 1) || !(phi >= 0 && phi <= 100) || !(o2 > 0)) return 205;
    ps = phi / 100 * gm_psat_w(Tamb);
    if (!(ps < pamb * 100)) return 205;
    *xw = ps / (pamb * 100 - ps);
    *nair = o2 / 0.20946;
    gm_air(air);
    memset(prod, 0, NCOMP * sizeof(double));
    for (i = 0; i < NCOMP; i++) {
        const comp_t *c = &COMP[i];
        prod[CO2] += y[i] * c->C;
        prod[H2O] += y[i] * c->H / 2;
        prod[SO2] += y[i] * c->S;
        prod[N2] += y[i] * c->N / 2;
        if (c->C + c->H + c->O + c->N + c->S == 0) prod[i] += y[i];
        prod[i] += lambda * *nair * air[i];
    }
    prod[O2] -= o2;
    prod[H2O] += lambda * *nair * *xw;
    return 0;
}

EXPORT void combustion(double *x58, double *lambda, double *phi, double *pamb, double *Tamb, short *check,
                       double *res2, double *conv58, short *err)
{
    double y[NCOMP], prod[NCOMP], air[NCOMP], nair, xw, f;
    int e = prep(x58, NCOMP, *check, y, conv58);
    if (!e) e = burn(y, *lambda, *phi, *pamb, *Tamb, prod, &nair, &xw);
    if (!e) e = gm_check_comp(y, *check);
    if (!e) {
        gm_air(air);
        f = gm_Zvir(air, TN, PN) / gm_Zvir(y, TN, PN);
        res2[0] = nair * f;                        /* V_Air_min, m3/m3 */
        res2[1] = *lambda * nair * (1 + xw) * f;   /* V_Air with the humidity, m3/m3 */
    }
    *err = (short)e;
}

/* Exhaust composition as mol-%, vol-% and mass-%; hum includes the water, dry does not. */
static void exhaust_parts(const double *prod, int dry, double *x, double *xv, double *xm)
{
    double n = 0, sv = 0, sm = 0;
    int i;
    for (i = 0; i < NCOMP; i++) n += (dry && i == H2O) ? 0 : prod[i];
    for (i = 0; i < NCOMP; i++) {
        x[i] = (dry && i == H2O) ? 0 : prod[i] / n;
        xv[i] = x[i] * gm_Zcomp(i, TN, PN);
        xm[i] = x[i] * COMP[i].M;
        sv += xv[i];
        sm += xm[i];
    }
    for (i = 0; i < NCOMP; i++) {
        x[i] *= 100;
        xv[i] *= 100 / sv;
        xm[i] *= 100 / sm;
    }
}

EXPORT void exhaustcalc(double *x58, double *lambda, double *phi, double *pamb, double *Tamb, double *Pexh,
                        double *Texh, short *check, double *xdry, double *xhum, double *xdryV, double *xhumV,
                        double *xdryM, double *xhumM, double *res9, double *conv58, short *err)
{
    double y[NCOMP], prod[NCOMP], fd[NCOMP], fh[NCOMP], nair, xw, nd = 0, nh = 0, Zg, pw;
    int e = prep(x58, NCOMP, *check, y, conv58), i;
    if (!e) e = burn(y, *lambda, *phi, *pamb, *Tamb, prod, &nair, &xw);
    if (!e && !(*Pexh > 0)) e = 202;
    if (!e && !(*Texh > 0)) e = 203;
    if (!e) e = gm_check_comp(y, *check);
    if (!e) {
        exhaust_parts(prod, 1, xdry, xdryV, xdryM);
        exhaust_parts(prod, 0, xhum, xhumV, xhumM);
        for (i = 0; i < NCOMP; i++) {
            fd[i] = xdry[i] / 100;
            fh[i] = xhum[i] / 100;
            nh += prod[i];
            nd += i == H2O ? 0 : prod[i];
        }
        Zg = gm_Zvir(y, TN, PN);
        res9[0] = nd * gm_Zvir(fd, TN, PN) / Zg;   /* exhaust volume dry, m3/m3 */
        res9[1] = nh * gm_Zvir(fh, TN, PN) / Zg;   /* exhaust volume humid, m3/m3 */
        res9[2] = *Pexh * 1e6 * gm_M(fd) / 1000 / (gm_Zvir(fd, *Texh, *Pexh) * RGAS * *Texh);
        res9[3] = *Pexh * 1e6 * gm_M(fh) / 1000 / (gm_Zvir(fh, *Texh, *Pexh) * RGAS * *Texh);
        res9[4] = gm_cp0(fd, *Texh) / gm_M(fd);    /* kJ/(kg K) */
        res9[5] = gm_cp0(fh, *Texh) / gm_M(fh);
        res9[6] = gm_eta0(fd, *Texh);              /* uPa s */
        res9[7] = gm_eta0(fh, *Texh);
        pw = fh[H2O] * *Pexh * 1e6;                /* water dew point of the exhaust, K */
        res9[8] = pw > 0 ? 46.13 + 3816.44 / (23.1964 - log(pw)) : 0;
    }
    *err = (short)e;
}

/* ---------------------------------------------------------------- Mod_Compress */

static int isentropic(const double *y, double p1, double T1, double p2, double *T2s, double *dhs, double *h1)
{
    state_t s1, s2;
    if (gm_state(y, T1, p1, 0, 0, &s1) || gm_T_from(y, p2, s1.s, 1, T2s) || gm_state(y, *T2s, p2, 0, 0, &s2)) return 206;
    *h1 = s1.h;
    *dhs = s2.h - s1.h;
    return 0;
}

static int efficiency(double eta)
{
    return eta > 0 && eta <= 100 ? 0 : 205;
}

EXPORT void compress_a(double *x, double *p1, double *p2, double *T1, double *T2, double *Etam, double *Vn,
                       short *check, double *res5, double *conv21, short *err)
{
    double y[NCOMP], T2s, dhs, h1, dh;
    state_t s2;
    int e = prep58to21(x, *check, y, conv21);
    if (!e) e = gm_check_state(*p1, *T1, 0);
    if (!e) e = gm_check_state(*p2, *T2, 0);
    if (!e && (efficiency(*Etam) || !(*Vn >= 0) || !(*p2 > *p1))) e = 205;
    if (!e) e = gm_check_comp(y, *check);
    if (!e) e = gm_check_state(*p1, *T1, *check);
    if (!e) e = gm_check_state(*p2, *T2, *check);
    if (!e) e = isentropic(y, *p1, *T1, *p2, &T2s, &dhs, &h1);
    if (!e) e = gm_state(y, *T2, *p2, 0, 0, &s2) ? 206 : 0;
    if (!e && !((dh = s2.h - h1) > 0)) e = 205;
    if (!e) {
        res5[0] = T2s;
        res5[1] = dhs;
        res5[2] = dh;
        res5[3] = 100 * dhs / dh;
        res5[4] = *Vn * rho_n(y) / 3600 * dh / (*Etam / 100);   /* kW */
    }
    *err = (short)e;
}

EXPORT void compress_b(double *x, double *p1, double *p2, double *T1, double *Etas, double *Etam, double *Vn,
                       short *check, double *res5, double *conv21, short *err)
{
    double y[NCOMP], T2s, T2, dhs, h1, dh;
    int e = prep58to21(x, *check, y, conv21);
    if (!e) e = gm_check_state(*p1, *T1, 0);
    if (!e) e = gm_check_state(*p2, *T1, 0);
    if (!e && (efficiency(*Etas) || efficiency(*Etam) || !(*Vn >= 0) || !(*p2 > *p1))) e = 205;
    if (!e) e = gm_check_comp(y, *check);
    if (!e) e = gm_check_state(*p1, *T1, *check);
    if (!e) e = isentropic(y, *p1, *T1, *p2, &T2s, &dhs, &h1);
    if (!e) e = gm_T_from(y, *p2, h1 + (dh = dhs / (*Etas / 100)), 0, &T2);
    if (!e) e = gm_check_state(*p2, T2, *check);
    if (!e) {
        res5[0] = T2s;
        res5[1] = T2;
        res5[2] = dhs;
        res5[3] = dh;
        res5[4] = *Vn * rho_n(y) / 3600 * dh / (*Etam / 100);
    }
    *err = (short)e;
}

EXPORT void compress_c(double *x, double *p1, double *T1, double *dhs, double *Etas, double *Etam, double *Vb,
                       short *check, double *res5, double *conv21, short *err)
{
    double y[NCOMP], lo, hi, p2 = 0, T2s = 0, T2, d, h1, dh;
    state_t s1;
    int e = prep58to21(x, *check, y, conv21), k;
    if (!e) e = gm_check_state(*p1, *T1, 0);
    if (!e && (efficiency(*Etas) || efficiency(*Etam) || !(*Vb >= 0) || !(*dhs > 0))) e = 205;
    if (!e) e = gm_check_comp(y, *check);
    if (!e) e = gm_check_state(*p1, *T1, *check);
    if (!e) e = gm_state(y, *T1, *p1, 0, 0, &s1) ? 206 : 0;
    /* the outlet pressure whose isentropic enthalpy rise is dhs, by bisection on log p */
    lo = log(*p1);
    hi = log(*p1 * 100);
    for (k = 0; !e && k < 60; k++) {
        p2 = exp(k == 0 ? hi : (lo + hi) / 2);
        e = isentropic(y, *p1, *T1, p2, &T2s, &d, &h1);
        if (!e && k == 0 && d < *dhs) e = 206;
        if (!e && k > 0) { if (d < *dhs) lo = log(p2); else hi = log(p2); }
    }
    if (!e) e = gm_T_from(y, p2, h1 + (dh = *dhs / (*Etas / 100)), 0, &T2);
    if (!e) e = gm_check_state(p2, T2, *check);
    if (!e) {
        res5[0] = p2;
        res5[1] = T2s;
        res5[2] = T2;
        res5[3] = dh;
        res5[4] = s1.rho * *Vb * dh / (*Etam / 100);
    }
    *err = (short)e;
}

EXPORT void compress_t2s_dhs(double *x, double *p1, double *p2, double *T1, short *check, double *res2,
                             double *conv21, short *err)
{
    double y[NCOMP], h1;
    int e = prep58to21(x, *check, y, conv21);
    if (!e) e = gm_check_state(*p1, *T1, 0);
    if (!e) e = gm_check_state(*p2, *T1, 0);
    if (!e) e = gm_check_comp(y, *check);
    if (!e) e = gm_check_state(*p1, *T1, *check);
    if (!e) e = isentropic(y, *p1, *T1, *p2, &res2[0], &res2[1], &h1);
    *err = (short)e;
}

static void compress_T(double *x, double *p, double *target, int use_s, short *check, double *T, double *conv21, short *err)
{
    double y[NCOMP];
    int e = prep58to21(x, *check, y, conv21);
    if (!e) e = gm_check_state(*p, 1, 0);
    if (!e) e = gm_check_comp(y, *check);
    if (!e) e = gm_T_from(y, *p, *target, use_s, T);
    if (!e) e = gm_check_state(*p, *T, *check);
    *err = (short)e;
}

EXPORT void compress_th(double *x, double *p, double *h, short *check, double *Th, double *conv21, short *err)
{
    compress_T(x, p, h, 0, check, Th, conv21, err);
}

EXPORT void compress_ts(double *x, double *p, double *s, short *check, double *Ts, double *conv21, short *err)
{
    compress_T(x, p, s, 1, check, Ts, conv21, err);
}

/* Volume flow at the operating state pb [MPa], Tb [K] <-> at normal conditions (both m3/h). */
static void compress_V(double *x, double *pb, double *Tb, double *Vin, int to_normal, short *check, double *Vout,
                       double *conv21, short *err)
{
    double y[NCOMP], f;
    state_t sb, sn;
    int e = prep58to21(x, *check, y, conv21);
    if (!e) e = gm_check_state(*pb, *Tb, 0);
    if (!e && !(*Vin >= 0)) e = 205;
    if (!e) e = gm_check_comp(y, *check);
    if (!e) e = gm_check_state(*pb, *Tb, *check);
    if (!e) e = gm_state(y, *Tb, *pb, 0, 0, &sb) || gm_state(y, TN, PN, 2, 0, &sn) ? 206 : 0;
    if (!e) {
        f = sb.rhom / sn.rhom;
        *Vout = to_normal ? *Vin * f : *Vin / f;
    }
    *err = (short)e;
}

EXPORT void compress_vn(double *x, double *pb, double *Tb, double *Vb, short *check, double *Vn, double *conv21, short *err)
{
    compress_V(x, pb, Tb, Vb, 1, check, Vn, conv21, err);
}

EXPORT void compress_vb(double *x, double *pb, double *Tb, double *Vn, short *check, double *Vb, double *conv21, short *err)
{
    compress_V(x, pb, Tb, Vn, 0, check, Vb, conv21, err);
}

/* ---------------------------------------------------------------- Mod_Gasprop1995 */

/* The 38 results in the order GasProp1995 reads them: M, Z, density and relative density at
   0/15/20 degC; molar, mass and volumetric gross values (combustion 25 degC, metering 0 degC;
   then 20/20, 15/15 and combustion 0 degC), the same net values, and the Wobbe indices. */
static void gasprop38(const double *y, double *r)
{
    double air[NCOMP], M = gm_M(y), T[3] = {TN, 288.15, 293.15}, rho[3], d[3], H[4], Tc[4] = {298.15, 293.15, 288.15, TN};
    int j, k;
    gm_air(air);
    r[0] = M;
    for (j = 0; j < 3; j++) {
        r[1 + j] = gm_Zvir(y, T[j], PN);
        rho[j] = rhom_at(y, T[j]) * M / 1000;
        d[j] = rho[j] / (rhom_at(air, T[j]) * gm_M(air) / 1000);
        r[4 + j] = rho[j];
    }
    r[7] = d[0];
    r[8] = d[1];
    for (k = 0; k < 2; k++) {   /* gross in slots 9..21, net (without 0 degC) in 22..33 */
        double *o = r + (k ? 22 : 9);
        for (j = 0; j < 4; j++) H[j] = k ? gm_Hi(y, Tc[j]) : gm_Hs(y, Tc[j]);
        *o++ = H[0]; *o++ = H[1]; *o++ = H[2];
        if (!k) *o++ = H[3];
        *o++ = H[0] / M; *o++ = H[1] / M; *o++ = H[2] / M;
        *o = H[0] * rhom_at(y, TN) / 1000; o[1] = *o / 3.6; o += 2;
        *o = H[1] * rhom_at(y, 293.15) / 1000; o[1] = *o / 3.6; o += 2;
        *o = H[2] * rhom_at(y, 288.15) / 1000; o[1] = *o / 3.6;
    }
    r[34] = r[16] / sqrt(d[0]);
    r[35] = r[34] / 3.6;
    r[36] = r[20] / sqrt(d[1]);
    r[37] = r[36] / 3.6;
}

static double gasprop_run(double *x58, int fold, short *check, double *res38, double *conv58, short *err)
{
    double y[NCOMP], x21[N21];
    int e;
    if (fold) {
        gm_fold21(x58, x21);
        memset(conv58 + N21, 0, (NCOMP - N21) * sizeof(double));
        e = prep(x21, N21, *check, y, conv58);
    } else {
        e = prep(x58, NCOMP, *check, y, conv58);
    }
    if (!e) e = gm_check_comp(y, *check);
    if (!e) gasprop38(y, res38);
    *err = (short)e;
    return e ? 0 : res38[0];
}

EXPORT double gasprop(double *x58, short *check, double *res38, double *conv58, short *err)
{
    return gasprop_run(x58, 0, check, res38, conv58, err);
}

EXPORT double gasprop_21(double *x58, short *check, double *res38, double *conv58, short *err)
{
    return gasprop_run(x58, 1, check, res38, conv58, err);
}

/* Composition conversions at 15 degC and 100 kPa. Mode 0 vol->mol, 1 mass->mol, 2 mol->vol,
   3 mol->volume concentration, 4 mol->mass, 5 mol->mass concentration [mg/m3]. The fractions
   keep the total of the input (mol-% in, %-values out; fractions in, fractions out). Plain
   arithmetic, so no range of check applies. */
static void convert58(const double *x, double *out, short check, short *err, int mode)
{
    const double T = 288.15, p = 0.1;
    double f[NCOMP], y[NCOMP], sum = 0, s = 0, Vm;
    int i, e = gm_check_arg(check);
    memset(out, 0, NCOMP * sizeof(double));
    for (i = 0; i < NCOMP; i++) {
        if (!(x[i] >= 0)) e = 201;
        sum += x[i];
    }
    if (!e && !(sum > 0)) e = 201;
    if (!e) {
        for (i = 0; i < NCOMP; i++) {
            double Vi = gm_Zcomp(i, T, p);
            f[i] = x[i] / sum;
            out[i] = mode == 0 ? f[i] / Vi : mode == 1 ? f[i] / COMP[i].M : mode == 4 || mode == 5 ? f[i] * COMP[i].M : f[i] * Vi;
            s += out[i];
        }
        for (i = 0; i < NCOMP; i++) y[i] = mode <= 1 ? out[i] / s : f[i];
        Vm = gm_Zvir(y, T, p) * RGAS * T / (p * 1e6);
        for (i = 0; i < NCOMP; i++)
            out[i] = mode == 5 ? out[i] * 1000 / Vm : mode == 3 ? out[i] * RGAS * T / (p * 1e6) / Vm * sum : out[i] / s * sum;
    }
    *err = (short)e;
}

EXPORT void x58_vol_x58_mol(double *x, double *y, short *check, short *err) { convert58(x, y, *check, err, 0); }
EXPORT void x58_mas_x58_mol(double *x, double *y, short *check, short *err) { convert58(x, y, *check, err, 1); }
EXPORT void x58_mol_x58_vol(double *x, double *y, short *check, short *err) { convert58(x, y, *check, err, 2); }
EXPORT void x58_mol_c58_vol(double *x, double *y, short *check, short *err) { convert58(x, y, *check, err, 3); }
EXPORT void x58_mol_x58_mas(double *x, double *y, short *check, short *err) { convert58(x, y, *check, err, 4); }
EXPORT void x58_mol_c58_mas(double *x, double *y, short *check, short *err) { convert58(x, y, *check, err, 5); }

/* ---------------------------------------------------------------- Mod_GasProp2016 */

/* Mole fractions in GasProp2016's own order (GetCompArray) -> the GasComponent index. */
static const int ORDER2016[60] = {
    CH4, C2H6, C3H8, NC4, IC4, NC5, IC5, NEO_C5, NC6, 22, 23, 24, 25, NC7, NC8, NC9, NC10,
    26, 27, 28, 29, 30, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47, 48,
    H2, H2O, H2S, 49, 50, CO, 51, 52, HE, NE, AR, N2, O2, CO2, SO2, NC10, NC10, NC10, NC10, NC10};

enum { P_Z, P_M, P_HC_G, P_HC_N, P_HM_G, P_HM_N, P_HVO_G, P_HVO_N, P_HV_G, P_HV_N, P_G_O, P_D_O,
       P_WO_G, P_WO_N, P_G, P_D, P_W_G, P_W_N };

/* One GasProp2016 property. t1 combustion, t2 metering temperature [degC], p2 [kPa]. Errors:
   4100 composition invalid (negative, or the fractions not summing to 1), 4098 a temperature
   outside -50..100 degC or p2 outside 0..200 kPa, 4097 more than 2 % water (outside the range). */
static void prop2016(const double *x, int what, double t1, double t2, double p2, double *result, int *err)
{
    double y[NCOMP], air[NCOMP], sum = 0, T1 = t1 + 273.15, T2 = t2 + 273.15, p = p2 / 1000, H, M, Z, rho, d;
    int i;
    memset(y, 0, sizeof y);
    *result = 0;
    for (i = 0; i < 60; i++) {
        if (!(x[i] >= 0)) { *err = 4100; return; }
        y[ORDER2016[i]] += x[i];
        sum += x[i];
    }
    if (!(fabs(sum - 1) <= 0.01)) { *err = 4100; return; }
    for (i = 0; i < NCOMP; i++) y[i] /= sum;
    if (!(t1 >= -50 && t1 <= 100 && t2 >= -50 && t2 <= 100 && p > 0 && p <= 0.2)) { *err = 4098; return; }
    if (y[H2O] > 0.02) { *err = 4097; return; }
    gm_air(air);
    M = gm_M(y);
    H = (what == P_HC_N || what == P_HM_N || what == P_HVO_N || what == P_HV_N || what == P_WO_N || what == P_W_N) ? gm_Hi(y, T1) : gm_Hs(y, T1);
    Z = (what == P_HVO_G || what == P_HVO_N || what == P_D_O || what == P_WO_G || what == P_WO_N) ? 1 : gm_Zvir(y, T2, p);
    rho = p * 1e6 / (Z * RGAS * T2);   /* mol/m3 */
    d = (what == P_G_O || what == P_WO_G || what == P_WO_N) ? M / gm_M(air) : (M / Z) / (gm_M(air) / gm_Zvir(air, T2, p));
    switch (what) {
    case P_Z: *result = Z; break;
    case P_M: *result = M; break;
    case P_HC_G: case P_HC_N: *result = H; break;
    case P_HM_G: case P_HM_N: *result = H / M; break;
    case P_HVO_G: case P_HVO_N: case P_HV_G: case P_HV_N: *result = H * rho / 1000; break;
    case P_G_O: case P_G: *result = d; break;
    case P_D_O: case P_D: *result = rho * M / 1000; break;
    default: *result = H * rho / 1000 / sqrt(d); break;   /* Wobbe indices */
    }
    *err = 0;
}

EXPORT void Prop_Z(double *x, double t2, double p2, double *r, int *e) { prop2016(x, P_Z, 15, t2, p2, r, e); }
EXPORT void Prop_M(double *x, double *r, int *e) { prop2016(x, P_M, 15, 15, PN * 1000, r, e); }
EXPORT void Prop_Hc_o_G(double *x, double t1, double *r, int *e) { prop2016(x, P_HC_G, t1, 15, PN * 1000, r, e); }
EXPORT void Prop_Hc_o_N(double *x, double t1, double *r, int *e) { prop2016(x, P_HC_N, t1, 15, PN * 1000, r, e); }
EXPORT void Prop_Hm_o_G(double *x, double t1, double *r, int *e) { prop2016(x, P_HM_G, t1, 15, PN * 1000, r, e); }
EXPORT void Prop_Hm_o_N(double *x, double t1, double *r, int *e) { prop2016(x, P_HM_N, t1, 15, PN * 1000, r, e); }
EXPORT void Prop_Hv_o_G(double *x, double t1, double t2, double p2, double *r, int *e) { prop2016(x, P_HVO_G, t1, t2, p2, r, e); }
EXPORT void Prop_Hv_o_N(double *x, double t1, double t2, double p2, double *r, int *e) { prop2016(x, P_HVO_N, t1, t2, p2, r, e); }
EXPORT void Prop_Hv_G(double *x, double t1, double t2, double p2, double *r, int *e) { prop2016(x, P_HV_G, t1, t2, p2, r, e); }
EXPORT void Prop_Hv_N(double *x, double t1, double t2, double p2, double *r, int *e) { prop2016(x, P_HV_N, t1, t2, p2, r, e); }
EXPORT void Prop_G_o(double *x, double *r, int *e) { prop2016(x, P_G_O, 15, 15, PN * 1000, r, e); }
EXPORT void Prop_D_o(double *x, double t2, double p2, double *r, int *e) { prop2016(x, P_D_O, 15, t2, p2, r, e); }
EXPORT void Prop_W_o_G(double *x, double t1, double t2, double p2, double *r, int *e) { prop2016(x, P_WO_G, t1, t2, p2, r, e); }
EXPORT void Prop_W_o_N(double *x, double t1, double t2, double p2, double *r, int *e) { prop2016(x, P_WO_N, t1, t2, p2, r, e); }
EXPORT void Prop_G(double *x, double t2, double p2, double *r, int *e) { prop2016(x, P_G, 15, t2, p2, r, e); }
EXPORT void Prop_D(double *x, double t2, double p2, double *r, int *e) { prop2016(x, P_D, 15, t2, p2, r, e); }
EXPORT void Prop_W_G(double *x, double t1, double t2, double p2, double *r, int *e) { prop2016(x, P_W_G, t1, t2, p2, r, e); }
EXPORT void Prop_W_N(double *x, double t1, double t2, double p2, double *r, int *e) { prop2016(x, P_W_N, t1, t2, p2, r, e); }

/* ---------------------------------------------------------------- Mod_GERG2008 and Mod_AGA8 */

/* Real-gas state of a 21-component gas; r receives Z, K, rho, u, h, s, cv, cp, cp0, w, kappa, JT. */
static int real_gas(double *x21, double p, double T, int phase, short check, double *r, double *conv)
{
    double y[NCOMP];
    state_t st, sn;
    int e = prep(x21, N21, check, y, conv);
    if (!e) e = gm_check_state(p, T, 0);
    if (!e && !(phase >= 0 && phase <= 2)) e = 205;
    if (!e) e = gm_check_comp(y, check);
    if (!e) e = gm_check_state(p, T, check);
    if (!e) e = gm_state(y, T, p, phase, 0, &st) || gm_state(y, TN, PN, 2, 0, &sn) ? 206 : 0;
    if (!e) {
        double v[12] = {st.Z, st.Z / sn.Z, st.rho, st.u, st.h, st.s, st.cv, st.cp, st.cp0, st.w, st.kappa, st.jt};
        memcpy(r, v, sizeof v);
    }
    return e;
}

EXPORT void aga8(double *x21, double *p, double *T, short *check, double *res12, double *conv21, short *err)
{
    *err = (short)real_gas(x21, *p, *T, 0, *check, res12, conv21);
}

EXPORT void gerg2008(double *x21, double *p, double *T, short *IPhase, short *check, double *res11, double *conv21, short *err11)
{
    double r[12];
    int e = real_gas(x21, *p, *T, *IPhase, *check, r, conv21), k;
    for (k = 0; k < 11; k++) {
        if (!e) res11[k] = r[k < 8 ? k : k + 1];   /* without cp0 */
        err11[k] = (short)e;
    }
}

#define GERG_ONE(name, k)                                                                                   \
    EXPORT void name(double *x21, double *p, double *T, short *IPhase, short *check, double *res, double *conv21, short *err) \
    {                                                                                                       \
        double r[12];                                                                                       \
        *err = (short)real_gas(x21, *p, *T, *IPhase, *check, r, conv21);                                    \
        if (!*err) *res = r[k];                                                                             \
    }
GERG_ONE(gerg2008_z, 0)
GERG_ONE(gerg2008_k, 1)
GERG_ONE(gerg2008_rho, 2)
GERG_ONE(gerg2008_u, 3)
GERG_ONE(gerg2008_h, 4)
GERG_ONE(gerg2008_s, 5)
GERG_ONE(gerg2008_cv, 6)
GERG_ONE(gerg2008_cp, 7)
GERG_ONE(gerg2008_sos, 9)
GERG_ONE(gerg2008_kappa, 10)
GERG_ONE(gerg2008_jtc, 11)

/* Liquid and vapour of an isothermal flash at p [MPa], T [K] with the K-values of gasmix.c.
   Res3: vapour fraction, liquid fraction, liquid [mg per m3 of gas at normal conditions]. */
EXPORT void flash_tp(double *x21, double *p, double *T, short *check, double *res3, double *xliq, double *xvap,
                     double *conv21, short *err)
{
    double y[NCOMP], K[NCOMP], F, sl = 0, sv = 0, Ml = 0;
    int e = prep(x21, N21, *check, y, conv21), i;
    if (!e) e = gm_check_state(*p, *T, 0);
    if (!e) e = gm_check_comp(y, *check);
    if (!e) e = gm_check_state(*p, *T, *check);
    if (!e) {
        gm_K(*T, *p, gm_pk(y), K);
        F = gm_rr(y, K);
        for (i = 0; i < N21; i++) {
            xliq[i] = y[i] / (1 + F * (K[i] - 1));
            xvap[i] = K[i] * xliq[i];
            sl += xliq[i];
            sv += xvap[i];
        }
        for (i = 0; i < N21; i++) {
            xliq[i] /= sl;
            xvap[i] /= sv;
            Ml += xliq[i] * COMP[i].M;
        }
        res3[0] = F;
        res3[1] = 1 - F;
        res3[2] = (1 - F) * Ml / VM_N * 1000;
    }
    *err = (short)e;
}

/* One row of the envelope table: T, p, vapour fraction, then the 21 mole fractions of the
   incipient phase (the liquid on the dew side, the vapour on the bubble side). The table is
   24 columns of 200 rows, as .NET lays out Double(23, 199). */
static void envelope_row(double *tab, int row, double T, double p, double F, const double *y, const double *K, int vapour)
{
    double s = 0, c[N21];
    int i;
    tab[row] = T;
    tab[200 + row] = p;
    tab[400 + row] = F;
    for (i = 0; i < N21; i++) s += c[i] = vapour ? y[i] * K[i] : y[i] / (1 + F * (K[i] - 1));
    for (i = 0; i < N21; i++) tab[(3 + i) * 200 + row] = c[i] / s;
}

/* Phase envelope from the same K-values: the line of vapour fraction Frac (1 = dew line) from
   PIni up in steps of the factor 1 + Step to PMax or the convergence pressure, then the bubble
   line back down; only points above TMin. Res8: dew and bubble temperature at ptab, the high
   and low dew pressure at Ttab, cricondentherm, cricondenbar, critical temperature and
   pressure (in this model the lines meet at the convergence pressure). */
EXPORT void phase(double *x21, double *ptab, double *Ttab, double *PIni, double *PMax, double *TMin, double *Step,
                  double *Frac, short *check, double *tab, short *rows, double *res8, double *conv21, short *err8)
{
    double y[NCOMP], K[NCOMP], pk, p, T, T2, plist[100], prev = 0, pprev = 0, tmax = 0;
    int e = prep(x21, N21, *check, y, conv21), n = 0, up = 0, k, j;
    memset(tab, 0, 24 * 200 * sizeof(double));
    memset(res8, 0, 8 * sizeof(double));
    *rows = 0;
    if (!e && !(*PIni > 0)) e = 202;
    if (!e && !(*TMin > 0)) e = 203;
    if (!e && (!(*Step > 0) || !(*PMax > *PIni) || !(*Frac >= 0 && *Frac <= 1))) e = 205;
    if (!e) e = gm_check_comp(y, *check);
    for (k = 0; k < 8; k++) err8[k] = (short)e;
    if (e) return;
    pk = gm_pk(y);
    for (p = *PIni; p < fmin(*PMax, pk * 0.999) && up < 100; p *= 1 + *Step) {
        plist[up++] = p;
        if (!gm_quality_T(y, p, *Frac, pk, *TMin, &T, K)) envelope_row(tab, n++, T, p, *Frac, y, K, 0);
    }
    for (k = up - 1; k >= 0; k--)
        if (!gm_quality_T(y, plist[k], 0, pk, *TMin, &T, K)) envelope_row(tab, n++, T, plist[k], 0, y, K, 1);
    *rows = (short)n;
    err8[0] = (short)gm_quality_T(y, *ptab, *Frac, pk, *TMin, &res8[0], K);
    err8[1] = (short)gm_quality_T(y, *ptab, 0, pk, *TMin, &res8[1], K);
    /* scan the Frac line on log p for the cricondentherm and the crossings of Ttab */
    err8[2] = err8[3] = 206;
    for (j = 0; j <= 200; j++) {
        p = 0.001 * pow(pk * 0.999 / 0.001, j / 200.0);
        if (gm_quality_T(y, p, *Frac, pk, *TMin, &T, K)) T = *TMin;
        if (T > tmax) tmax = T;
        if (j > 0 && (prev - *Ttab) * (T - *Ttab) < 0) {   /* rising: low dew pressure; falling: high */
            int slot = prev < *Ttab ? 3 : 2;
            double lo = log(pprev), hi = log(p);
            for (k = 0; k < 40; k++) {
                double mid = (lo + hi) / 2;
                if (gm_quality_T(y, exp(mid), *Frac, pk, *TMin, &T2, K)) T2 = *TMin;
                if ((T2 - *Ttab) * (prev - *Ttab) > 0) lo = mid; else hi = mid;
            }
            res8[slot] = exp((lo + hi) / 2);
            err8[slot] = 0;
        }
        prev = T;
        pprev = p;
    }
    res8[4] = tmax;
    err8[4] = tmax > *TMin ? 0 : 206;
    res8[5] = res8[7] = pk;
    err8[6] = (short)(gm_quality_T(y, pk * 0.999, 1, pk, *TMin, &T, K) || gm_quality_T(y, pk * 0.999, 0, pk, *TMin, &T2, K) ? 206 : 0);
    res8[6] = err8[6] ? 0 : (T + T2) / 2;
}

/* ---------------------------------------------------------------- Mod_MNumber, Mod_MNumberEN */

EXPORT void methanz_x21(double *x21, short *check, double *MZahl, double *conv21, short *err)
{
    double y[NCOMP];
    int e = prep(x21, N21, *check, y, conv21);
    if (!e) e = gm_check_comp(y, *check);
    if (!e) *MZahl = gm_mn(y, 1, 1);
    *err = (short)e;
}

EXPORT void mz_s(double *Hs, double *rho, double *xCO2, short *check, double *MZahl, short *err)
{
    double y[NCOMP];
    int e = gm_check_arg(*check);
    if (!e) e = gm_from_HsRho(*Hs, *rho, *xCO2, 0, y);
    if (!e) e = gm_check_comp(y, *check);
    if (!e) *MZahl = gm_mn(y, 1, 1);
    *err = (short)e;
}

EXPORT void methanz2(double *x58, int *corrN, int *corrC5, int *check, double *res, double *conv58, short *err)
{
    double y[NCOMP];
    int e = prep(x58, NCOMP, (short)*check, y, conv58);
    if (!e && ((*corrN != 0 && *corrN != 1) || (*corrC5 != 0 && *corrC5 != 1))) e = 205;
    if (!e) e = gm_check_comp(y, *check);
    if (!e) *res = gm_mn(y, *corrN, *corrC5);
    *err = (short)e;
}

/* ---------------------------------------------------------------- Mod_Orifice */

/* Orifice flow from the textbook flow equation with a plain discharge-coefficient fit and the
   classic expansion factor. P [MPa], T [K], dp [mbar], diameters at 20 degC [mm], expansion
   coefficients [1/K], tappings 0 corner, 1 flange, 2 D and D/2. */
EXPORT void orifice(double *x21, double *P, double *T, double *dp, double *d20, double *D20, double *ad, double *aD,
                    short *tappings, short *check, double *r, double *conv21, short *err)
{
    double y[NCOMP], d, D, beta, eps, C = 0.6, qm = 0, Re = 0, eta, lambda, dw, Hsv;
    state_t st, sn, s20;
    int e = prep(x21, N21, *check, y, conv21), k;
    if (!e) e = gm_check_state(*P, *T, 0);
    d = *d20 * (1 + *ad * (*T - 293.15));
    D = *D20 * (1 + *aD * (*T - 293.15));
    beta = d / D;
    if (!e && (!(*dp > 0) || !(d > 0) || !(D > 0) || !(beta < 1) || *tappings < 0 || *tappings > 2)) e = 205;
    if (!e) e = gm_check_comp(y, *check);
    if (!e) e = gm_check_state(*P, *T, *check);
    if (!e && *check && (beta < 0.1 || beta > 0.75 || *dp * 100 > 0.25 * *P * 1e6)) e = 204;
    if (!e) e = gm_state(y, *T, *P, 2, 0, &st) || gm_state(y, TN, PN, 2, 0, &sn) || gm_state(y, 293.15, PN, 2, 0, &s20) ? 206 : 0;
    if (!e) {
        gm_transport(y, *T, st.rhom, &eta, &lambda);
        eps = 1 - (0.41 + 0.35 * pow(beta, 4)) * *dp * 100 / (st.kappa * *P * 1e6);
        for (k = 0; k < 20; k++) {   /* C depends on Re, Re on the flow */
            qm = C / sqrt(1 - pow(beta, 4)) * eps * M_PI / 4 * d * d * 1e-6 * sqrt(2 * *dp * 100 * st.rho);
            Re = 4 * qm / (M_PI * D * 1e-3 * eta * 1e-6);
            C = 0.598 + 0.03 * beta * beta - 0.16 * pow(beta, 8) + 0.002 * *tappings * pow(beta, 4) + 0.0015 * beta * beta * sqrt(1e6 / Re);
        }
        dw = *dp * (1 - pow(beta, 1.9));
        Hsv = gm_Hs(y, 298.15) * sn.rhom / 1000;
        r[0] = qm / sn.rho * 3600;      /* Vn, m3/h */
        r[1] = qm / st.rho * 3600;      /* Vb, m3/h */
        r[2] = r[0] / 3600 * Hsv * 1000;/* energy flow, kW */
        r[3] = Re;
        r[4] = C;
        r[5] = eps;
        r[6] = d;
        r[7] = D;
        r[8] = beta;
        r[9] = st.Z / sn.Z;
        r[10] = st.kappa;
        r[11] = st.jt;
        r[12] = eta;
        r[13] = sn.rho;
        r[14] = s20.rho;
        r[15] = st.rho;
        r[16] = *T + st.jt * dw * 1e-4;  /* temperature corrected by the throttling over dw */
        r[17] = dw;
    }
    *err = (short)e;
}

/* ---------------------------------------------------------------- Mod_SGerg, Mod_SGerg88 */

/* Res5: Z, K and density from the cubic with Kay's pseudo-critical data, then Z and K from the
   cubic with mixing rules. */
EXPORT void gerg_xi(double *x21, double *p, double *T, short *check, double *res5, double *conv21, short *err)
{
    double y[NCOMP];
    state_t a, an, b, bn;
    int e = prep(x21, N21, *check, y, conv21);
    if (!e) e = gm_check_state(*p, *T, 0);
    if (!e) e = gm_check_comp(y, *check);
    if (!e) e = gm_check_state(*p, *T, *check);
    if (!e) e = gm_state(y, *T, *p, 2, 1, &a) || gm_state(y, TN, PN, 2, 1, &an) || gm_state(y, *T, *p, 2, 0, &b) || gm_state(y, TN, PN, 2, 0, &bn) ? 206 : 0;
    if (!e) {
        res5[0] = a.Z;
        res5[1] = a.Z / an.Z;
        res5[2] = a.rho;
        res5[3] = b.Z;
        res5[4] = b.Z / bn.Z;
    }
    *err = (short)e;
}

/* Res3: Z, K and density of the stand-in composition for Hs [MJ/m3], rho_n, xCO2, xH2 [mol-%]. */
EXPORT void gerg(double *Hs, double *rho, double *xCO2, double *xH2, double *p, double *T, short *check, double *res3, short *err)
{
    double y[NCOMP];
    state_t a, an;
    int e = gm_check_arg(*check);
    if (!e) e = gm_from_HsRho(*Hs, *rho, *xCO2, *xH2, y);
    if (!e) e = gm_check_state(*p, *T, 0);
    if (!e) e = gm_check_comp(y, *check);
    if (!e) e = gm_check_state(*p, *T, *check);
    if (!e) e = gm_state(y, *T, *p, 2, 1, &a) || gm_state(y, TN, PN, 2, 1, &an) ? 206 : 0;
    if (!e) {
        res3[0] = a.Z;
        res3[1] = a.Z / an.Z;
        res3[2] = a.rho;
    }
    *err = (short)e;
}

/* ---------------------------------------------------------------- Mod_Transport */

/* Res3: dynamic viscosity [uPa s], kinematic viscosity [m2/s], thermal conductivity [W/(m K)]. */
static int transport(const double *y, double T, double rhom, double *res3)
{
    double eta, lambda;
    gm_transport(y, T, rhom, &eta, &lambda);
    res3[0] = eta;
    res3[1] = eta * 1e-6 / (rhom * gm_M(y) / 1000);
    res3[2] = lambda;
    return 0;
}

EXPORT void transportpressure(double *x21, double *press, double *temp, short *check, double *res3, double *xf21, short *err)
{
    double y[NCOMP];
    state_t st;
    int e = prep(x21, N21, *check, y, xf21);
    if (!e) e = gm_check_state(*press, *temp, 0);
    if (!e) e = gm_check_comp(y, *check);
    if (!e) e = gm_check_state(*press, *temp, *check);
    if (!e) e = gm_state(y, *temp, *press, 0, 0, &st) ? 206 : 0;
    if (!e) e = transport(y, *temp, st.rhom, res3);
    *err = (short)e;
}

EXPORT void transportdensity(double *x21, double *density, double *temp, short *check, double *res3, double *xf21, short *err)
{
    double y[NCOMP], rhom = 0;
    int e = prep(x21, N21, *check, y, xf21);
    if (!e && !(*temp > 0)) e = 203;
    if (!e && !(*density > 0)) e = 205;
    if (!e) e = gm_check_comp(y, *check);
    if (!e) rhom = *density / (gm_M(y) / 1000);
    if (!e && *check) e = gm_check_state(gm_p(y, *temp, rhom), *temp, *check) ? 204 : 0;
    if (!e) e = transport(y, *temp, rhom, res3);
    *err = (short)e;
}

/* ---------------------------------------------------------------- Mod_CO2 */

/* Res2: CO2 emission factor [t/TJ] over the net calorific value (25 degC), and the volumetric
   net calorific value [MJ/m3, 25/0 degC]. */
static int co2_factor(const double *y, short check, double *res2)
{
    double c = 0, Hi = gm_Hi(y, 298.15);
    int i, e = gm_check_comp(y, check);
    for (i = 0; i < NCOMP; i++) c += y[i] * COMP[i].C;
    if (!e && !(Hi > 0)) e = 205;
    if (!e) {
        res2[0] = c * COMP[CO2].M / Hi * 1000;
        res2[1] = Hi * rhom_at(y, TN) / 1000;
    }
    return e;
}

EXPORT void co2_spec(double *x58, short *check, double *res2, double *conv58, short *err)
{
    double y[NCOMP];
    int e = prep(x58, NCOMP, *check, y, conv58);
    *err = (short)(e ? e : co2_factor(y, *check, res2));
}

EXPORT void co2_spec_21(double *x21, short *check, double *res2, double *conv21, short *err)
{
    double y[NCOMP];
    int e = prep(x21, N21, *check, y, conv21);
    *err = (short)(e ? e : co2_factor(y, *check, res2));
}

EXPORT void co2_spec_sim(double *Hs, double *rho, double *xCO2, short *check, double *res2, short *err)
{
    double y[NCOMP];
    int e = gm_check_arg(*check);
    if (!e) e = gm_from_HsRho(*Hs, *rho, *xCO2, 0, y);
    *err = (short)(e ? e : co2_factor(y, *check, res2));
}

/* ---------------------------------------------------------------- Mod_GWater */

/* Water content of the saturated gas [mg/m3 at normal conditions] at p [MPa], T [K]. */
EXPORT void gwater_w(double *x21, double *p, double *T, short *check, double *c, double *conv21, short *err)
{
    double y[NCOMP];
    int e = prep(x21, N21, *check, y, conv21);
    if (!e) e = gm_check_state(*p, *T, 0);
    if (!e) e = gm_check_comp(y, *check);
    if (!e) e = gm_check_state(*p, *T, *check);
    if (!e) e = gm_water(y, *T, *p, c);
    *err = (short)e;
}

/* Water dew point [K] of the gas with the water content w [mg/m3] at p [MPa]. */
EXPORT void gwater_dew_t(double *x21, double *p, double *w, short *check, double *T, double *conv21, short *err)
{
    double y[NCOMP], lo = 223.15, hi, c;
    int e = prep(x21, N21, *check, y, conv21), k;
    if (!e) e = gm_check_state(*p, 1, 0);
    if (!e && !(*w > 0)) e = 205;
    if (!e) e = gm_check_comp(y, *check);
    hi = 46.13 + 3816.44 / (23.1964 - log(*p * 1e6));   /* boiling at p, then down to a valid content */
    while (!e && hi > lo && gm_water(y, hi, *p, &c)) hi -= 1;
    if (!e && (gm_water(y, lo, *p, &c) || c > *w || gm_water(y, hi, *p, &c) || c < *w)) e = 206;
    for (k = 0; !e && k < 60; k++) {
        *T = (lo + hi) / 2;
        gm_water(y, *T, *p, &c);
        if (c < *w) lo = *T; else hi = *T;
    }
    if (!e) e = gm_check_state(*p, *T, *check);
    *err = (short)e;
}

/* ---------------------------------------------------------------- Mod_Heater */

/* Pre-heater ahead of a pressure regulator: the regulator throttles at constant enthalpy from
   pH to pR, so the gas must enter it at TR1 to leave at TR. Res4: TR1 [K], heating power PH
   [kW], burner power PB = PH / Eta [kW], gas burnt [m3/h at normal conditions, net value]. */
EXPORT void heater(double *x21, double *pH, double *pR, double *TH, double *TR, double *Vn, double *Eta,
                   short *check, double *res4, double *conv21, short *err)
{
    double y[NCOMP], TR1, PH;
    state_t sout, s1, s0;
    int e = prep(x21, N21, *check, y, conv21);
    if (!e) e = gm_check_state(*pH, *TH, 0);
    if (!e) e = gm_check_state(*pR, *TR, 0);
    if (!e && (!(*pR <= *pH) || !(*Vn >= 0) || !(*Eta > 0 && *Eta <= 100))) e = 205;
    if (!e) e = gm_check_comp(y, *check);
    if (!e) e = gm_check_state(*pH, *TH, *check);
    if (!e) e = gm_check_state(*pR, *TR, *check);
    if (!e) e = gm_state(y, *TR, *pR, 0, 0, &sout) || gm_T_from(y, *pH, sout.h, 0, &TR1) ? 206 : 0;
    if (!e) e = gm_state(y, TR1, *pH, 0, 0, &s1) || gm_state(y, *TH, *pH, 0, 0, &s0) ? 206 : 0;
    if (!e) {
        PH = *Vn * rho_n(y) / 3600 * (s1.h - s0.h);
        if (PH < 0) PH = 0;   /* the gas arrives warm enough: no heating */
        res4[0] = TR1;
        res4[1] = PH;
        res4[2] = PH / (*Eta / 100);
        res4[3] = res4[2] * 3600 / (gm_Hi(y, 298.15) * rhom_at(y, TN));
    }
    *err = (short)e;
}
