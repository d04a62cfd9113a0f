/* Stand-in for the engine's dialogs ".\RenroRaResources.dll", which can't be had here. No window is
 * shown: the progress "dialog" waits until the job is done, and the chip control calculator computes
 * its values from the inputs and applies them. Built into the same library as engines.c (see the
 * Makefile); mapped to by ESPRITRenroRaAddin.dll.config. */
#include <math.h>

int renrora_wait_job(int id); /* engines.c */

/* Returns once the job is done: 0, or -1 for an unknown job id. */
int displayProgressDialogForJobId(int JobID)
{
    return renrora_wait_job(JobID);
}

/* Spindle speed from a surface speed (150 m/min, or 500 ft/min), stepover kept when it is within the tool
 * (else 25% of the diameter, 10% when the depth of cut exceeds the diameter), and the feed from a chip load of
 * 1% of the diameter per tooth raised by the radial chip thinning factor D / (2 sqrt(ae (D - ae))).
 * Returns 0 (apply), or 1 when the tool data can't give a result. */
int displayChipControlDialogEx(int clientVersion, double toolDiameter, double depthOfCut, int numFlutes,
                               int *spindleSpeed, double *feedrate, double *stepover, int metric)
{
    double D = toolDiameter, ae, n, thinning;
    (void)clientVersion;
    if (D <= 0 || numFlutes <= 0 || !spindleSpeed || !feedrate || !stepover) return 1;
    ae = *stepover > 0 && *stepover <= D ? *stepover : D * (depthOfCut > D ? 0.1 : 0.25);
    n = metric ? 150.0 * 1000 / (M_PI * D) : 500.0 * 12 / (M_PI * D);
    thinning = ae < D / 2 ? D / (2 * sqrt(ae * (D - ae))) : 1;
    *spindleSpeed = (int)lround(n);
    *feedrate = 0.01 * D * thinning * numFlutes * *spindleSpeed;
    *stepover = ae;
    return 0;
}
