/* Stand-in for SolrotiaSrArma.dll, the licence library of 016's SoftwarePassport scheme. It answers
   as an unactivated copy in its trial: the trial starts on first use (kept in $HOME/.SolrotiaSrArma)
   and lasts 30 days, every licence dialog returns "not activated", and no key is ever made. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

#define TRIAL_DAYS 30

static void state_path(char *p, size_t n) { snprintf(p, n, "%s/.SolrotiaSrArma", getenv("HOME") ? getenv("HOME") : "/tmp"); }

static time_t trial_start(void)
{
    char p[512];
    long t = 0;
    state_path(p, sizeof p);
    FILE *f = fopen(p, "r");
    if (f) { if (fscanf(f, "start=%ld", &t) != 1) t = 0; fclose(f); }
    if (t == 0) {
        t = (long)time(NULL);
        if ((f = fopen(p, "w"))) { fprintf(f, "start=%ld\n", t); fclose(f); }
    }
    return (time_t)t;
}

int InitializeLicensing_Arma(void) { trial_start(); return 0; }
int IsUsingDrn(void) { return 0; }
int IsInTrialMode_Arma(void) { return 1; }
int TrialPeriodDaysLeft_Arma(void)
{
    long left = TRIAL_DAYS - (long)(time(NULL) - trial_start()) / 86400;
    return left < 0 ? 0 : (int)left;
}
int IsTrialPeriodExpired_Arma(void) { return TrialPeriodDaysLeft_Arma() == 0; }

/* The licence dialogs: nothing can be entered or bought here, so each returns "not activated" (1). */
int ShowPurchaseLicenseDlg_Arma(void *hwnd) { (void)hwnd; return 1; }
int ShowEnterLicenseDlg_Arma(void *hwnd) { (void)hwnd; return 1; }
int ShowManualActivationDlg_Arma(void *hwnd) { (void)hwnd; return 1; }

/* Strings returned to Mono are freed by it, so they are allocated. No licence: empty. */
char *GetActivationDate_Arma(unsigned char *buffer) { if (buffer) buffer[0] = 0; return strdup(""); }
char *GetLicenseCode_Arma(void) { return strdup(""); }
int GetLicensedUserName_Arma(void *name) { (void)name; return 1; }
int GetStringValue_Arma(int item, unsigned char *buffer) { (void)item; if (buffer) buffer[0] = 0; return 1; }

/* User data is only kept by an activated licence. */
int SetUserDefinedData_Arma(unsigned char which, const char *value) { (void)which; (void)value; return 1; }
int GetUserDefinedData_Arma(unsigned char which, unsigned char *buffer) { (void)which; if (buffer) buffer[0] = 0; return 1; }
