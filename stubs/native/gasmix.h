/*
 * Stand-in for the maker's native calculation modules (Mod_*.dll), which cannot be had.
 * Shared declarations of the mixture helpers. Every number comes from plain textbook
 * correlations; none of them are the numbers of the standards the real modules implement.
 */
#ifndef GASMIX_H
#define GASMIX_H

#define NCOMP 58            /* components in GasComponent order, 0-based here */
#define N21 21              /* the 21-component set is the first 21 components */
#define RGAS 8.314462618    /* J/(mol K) */
#define TN 273.15           /* normal temperature, K */
#define PN 0.101325         /* normal pressure, MPa */

#define EXPORT __attribute__((visibility("default")))

/* 0-based indices of the components the helpers name */
enum { CH4, N2, CO2, C2H6, C3H8, NC4, IC4, NC5, IC5, NC6, NC7, NC8, NC9, NC10, HE, AR, H2, O2, CO,
       H2O, H2S, NEO_C5, NE = 53, SO2 = 54, N2O = 55, KR = 56, XE = 57 };

typedef struct {
    double M;                  /* molar mass, g/mol */
    double Hs;                 /* gross calorific value at 25 degC, kJ/mol */
    double C, H, O, N, S;      /* atoms per molecule */
    double Tc, pc, om;         /* critical temperature K, critical pressure MPa, acentric factor */
    double cp;                 /* ideal-gas heat capacity at 25 degC, J/(mol K) */
} comp_t;

extern const comp_t COMP[NCOMP];

/* Real-gas state of a mixture from the Peng-Robinson cubic (per mass unless noted). */
typedef struct {
    double Z, rho, rhom;       /* -, kg/m3, mol/m3 */
    double u, h, s;            /* kJ/kg, kJ/kg, kJ/(kg K); ideal gas at 25 degC, 1 atm = 0 */
    double cv, cp, cp0;        /* kJ/(kg K) */
    double w, kappa, jt;       /* m/s, -, K/MPa */
} state_t;

int gm_read(const double *x, int n, double *y);
void gm_write(const double *y, double *out, int n);
void gm_raw(const double *x, double *out, int n);
void gm_fold21(const double *x58, double *x21);
int gm_check_arg(int check);
int gm_check_comp(const double *y, int check);
int gm_check_state(double p, double T, int check);
int gm_from_HsRho(double Hs, double rho_n, double xCO2, double xH2, double *y);

double gm_M(const double *y);
double gm_Hs(const double *y, double T);
double gm_Hi(const double *y, double T);
double gm_cp0(const double *y, double T);
double gm_Zvir(const double *y, double T, double p);
double gm_Zcomp(int i, double T, double p);
double gm_O2min(const double *y);
void gm_air(double *y);

int gm_state(const double *y, double T, double p, int phase, int pseudo, state_t *st);
int gm_T_from(const double *y, double p, double target, int use_s, double *T);
double gm_p(const double *y, double T, double rhom);

double gm_eta0(const double *y, double T);
void gm_transport(const double *y, double T, double rhom, double *eta, double *lambda);

double gm_psat_w(double T);
int gm_water(const double *y, double T, double p, double *c);

double gm_pk(const double *y);
void gm_K(double T, double p, double pk, double *K);
int gm_quality_T(const double *y, double p, double F, double pk, double Tmin, double *T, double *K);
double gm_rr(const double *y, const double *K);

double gm_mn(const double *y, int corrN, int corrC5);

#endif
