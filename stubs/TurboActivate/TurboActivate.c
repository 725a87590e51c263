/*
 * TurboActivate.c - a stand-in for the native TurboActivate licence library,
 * written for synoTro from the callers in src/ProductActivator.vb.
 *
 * It stands for the licence server too, and it ALWAYS REFUSES: no product key
 * is accepted or saved, nothing is ever activated, no trial is started or
 * extended, no trial days are left and nothing is genuine. No argument,
 * setting, date, environment variable or file changes that; there is no code
 * path that returns success for activation, key, trial or genuine checks.
 * Only calls that merely report (version, handle, product details loaded)
 * or only store a setting (proxy, data path, trial callback) succeed.
 *
 * Build (Linux, loaded by Mono for DllImport("TurboActivate.dll")):
 *   gcc -shared -fPIC -O2 -o libTurboActivate.so stubs/TurboActivate/TurboActivate.c
 *
 * Strings arrive as UTF-16 (CharSet.Unicode), hence uint16_t, not wchar_t.
 * Functions are plain C, so the calling convention is cdecl.
 */

#include <stdint.h>
#include <stdlib.h>
#include <sys/stat.h>

/* Return codes, as ProductActivator interprets them. */
#define TA_OK            0 /* success / "yes"                                  */
#define TA_FAIL          1 /* "no" / not valid / not genuine / generic failure */
#define TA_E_PKEY        2 /* no (valid) product key                           */
#define TA_E_ACTIVATE    3 /* product is not activated                         */
#define TA_E_PDETS       7 /* product details not loaded: the constructors     */
                           /* accept 0 and 1, give 8 its own exception and     */
                           /* throw their generic one for anything else        */

/* Stand-in version, reported by TA_GetVersion. */
#define STUB_VERSION_MAJOR 1
#define STUB_VERSION_MINOR 0
#define STUB_VERSION_PATCH 0
#define STUB_VERSION_BUILD 0

/* The one handle given out for every non-empty product id. */
#define STUB_HANDLE 1

typedef void (*TrialCallbackFn)(uint32_t status);

/* Layout of ProductActivator.NativeMethods.GenuineCheckData. */
typedef struct {
    uint32_t Size;
    uint32_t Flags;
    uint32_t GracePeriodDays;
    uint32_t IntervalDays;
} GenuineCheckData;

/* Layout of ProductActivator.NativeMethods.ActivationRequestData. */
typedef struct {
    uint32_t Size;
    const uint16_t *ProductKey;
} ActivationRequestData;

/* Kept only because TA_SetTrialCallback registers it; never called, since
   no trial or activation status ever changes. */
static TrialCallbackFn trial_callback;

/* Helpers (not exported). */

static int is_empty(const uint16_t *s)
{
    return s == NULL || s[0] == 0;
}

/* UTF-16 -> UTF-8 (malloc'd, NULL on failure); lone surrogates become U+FFFD. */
static char *utf16_to_utf8(const uint16_t *s)
{
    size_t n = 0, o = 0;
    char *out;

    while (s[n] != 0)
        n++;
    out = malloc(n * 3 + 1);
    if (out == NULL)
        return NULL;

    for (size_t i = 0; i < n; i++) {
        uint32_t c = s[i];

        if (c >= 0xD800 && c <= 0xDBFF && s[i + 1] >= 0xDC00 && s[i + 1] <= 0xDFFF) {
            c = 0x10000 + ((c - 0xD800) << 10) + (s[i + 1] - 0xDC00);
            i++;
        } else if (c >= 0xD800 && c <= 0xDFFF) {
            c = 0xFFFD;
        }

        if (c < 0x80) {
            out[o++] = (char)c;
        } else if (c < 0x800) {
            out[o++] = (char)(0xC0 | (c >> 6));
            out[o++] = (char)(0x80 | (c & 0x3F));
        } else if (c < 0x10000) {
            out[o++] = (char)(0xE0 | (c >> 12));
            out[o++] = (char)(0x80 | ((c >> 6) & 0x3F));
            out[o++] = (char)(0x80 | (c & 0x3F));
        } else {
            out[o++] = (char)(0xF0 | (c >> 18));
            out[o++] = (char)(0x80 | ((c >> 12) & 0x3F));
            out[o++] = (char)(0x80 | ((c >> 6) & 0x3F));
            out[o++] = (char)(0x80 | (c & 0x3F));
        }
    }
    out[o] = '\0';
    return out;
}

/* Product details and handles: report truthfully. */

int TA_PDetsFromPath(const uint16_t *filename)
{
    struct stat st;
    char *path;
    int found;

    if (is_empty(filename))
        return TA_E_PDETS;
    path = utf16_to_utf8(filename);
    if (path == NULL)
        return TA_E_PDETS;
    found = stat(path, &st) == 0 && S_ISREG(st.st_mode);
    free(path);
    return found ? TA_OK : TA_E_PDETS;
}

int TA_PDetsFromByteArray(const uint8_t *buffer, int length)
{
    return (buffer != NULL && length > 0) ? TA_OK : TA_E_PDETS;
}

int TA_GetHandle(const uint16_t *versionGuid)
{
    return is_empty(versionGuid) ? 0 : STUB_HANDLE;
}

int TA_GetVersion(uint32_t *major, uint32_t *minor, uint32_t *build, uint32_t *revision)
{
    if (major == NULL || minor == NULL || build == NULL || revision == NULL)
        return TA_FAIL;
    *major = STUB_VERSION_MAJOR;
    *minor = STUB_VERSION_MINOR;
    *build = STUB_VERSION_PATCH;
    *revision = STUB_VERSION_BUILD;
    return TA_OK;
}

/* Settings: accepted, and change nothing about the answers below. */

int TA_SetCustomProxy(const uint16_t *proxy)
{
    (void)proxy;
    return TA_OK;
}

int TA_SetCustomActDataPath(uint32_t handle, const uint16_t *directory)
{
    (void)handle;
    (void)directory;
    return TA_OK;
}

int TA_SetTrialCallback(uint32_t handle, TrialCallbackFn callback)
{
    (void)handle;
    trial_callback = callback;
    return TA_OK;
}

/* Product key: never valid, never saved, none stored. */

int TA_CheckAndSavePKey(uint32_t handle, const uint16_t *productKey, uint32_t flags)
{
    (void)handle;
    (void)productKey;
    (void)flags;
    return TA_FAIL;
}

int TA_IsProductKeyValid(uint32_t handle)
{
    (void)handle;
    return TA_FAIL;
}

int TA_GetPKey(uint32_t handle, uint16_t *lpValueStr, int cchValue)
{
    (void)handle;
    (void)lpValueStr;
    (void)cchValue;
    return TA_E_PKEY;
}

/* Activation: refused, since there is no valid key; no request file is written. */

int TA_Activate(uint32_t handle, const ActivationRequestData *options)
{
    (void)handle;
    (void)options;
    return TA_E_PKEY;
}

int TA_ActivationRequestToFile(uint32_t handle, const uint16_t *filename,
                               const ActivationRequestData *options)
{
    (void)handle;
    (void)filename;
    (void)options;
    return TA_E_PKEY;
}

int TA_ActivateFromFile(uint32_t handle, const uint16_t *filename)
{
    (void)handle;
    (void)filename;
    return TA_E_PKEY;
}

int TA_IsActivated(uint32_t handle)
{
    (void)handle;
    return TA_FAIL;
}

/* Deactivation: nothing is activated, so there is nothing to deactivate. */

int TA_Deactivate(uint32_t handle, uint8_t eraseKey)
{
    (void)handle;
    (void)eraseKey;
    return TA_E_ACTIVATE;
}

int TA_DeactivationRequestToFile(uint32_t handle, const uint16_t *filename, uint8_t eraseKey)
{
    (void)handle;
    (void)filename;
    (void)eraseKey;
    return TA_E_ACTIVATE;
}

/* Licence data: nothing stored. The wrapper also reads the first (size)
   call's result as a buffer length, so this stays a small positive number;
   the buffer is never written. */

int TA_GetExtraData(uint32_t handle, uint16_t *lpValueStr, int cchValue)
{
    (void)handle;
    (void)lpValueStr;
    (void)cchValue;
    return TA_FAIL;
}

int TA_GetFeatureValue(uint32_t handle, const uint16_t *featureName,
                       uint16_t *lpValueStr, int cchValue)
{
    (void)handle;
    (void)featureName;
    (void)lpValueStr;
    (void)cchValue;
    return TA_FAIL;
}

/* Genuine and date checks: never genuine, no date is valid. */

int TA_IsGenuine(uint32_t handle)
{
    (void)handle;
    return TA_FAIL;
}

int TA_IsGenuineEx(uint32_t handle, const GenuineCheckData *options)
{
    (void)handle;
    (void)options;
    return TA_FAIL;
}

int TA_GenuineDays(uint32_t handle, uint32_t nDaysBetweenChecks, uint32_t nGraceDaysOnInetErr,
                   uint32_t *daysRemaining, uint16_t *inGracePeriod)
{
    (void)handle;
    (void)nDaysBetweenChecks;
    (void)nGraceDaysOnInetErr;
    if (daysRemaining != NULL)
        *daysRemaining = 0;
    if (inGracePeriod != NULL)
        *inGracePeriod = 0;
    return TA_E_ACTIVATE;
}

int TA_IsDateValid(uint32_t handle, const uint16_t *dateToCheck, uint32_t flags)
{
    (void)handle;
    (void)dateToCheck;
    (void)flags;
    return TA_FAIL;
}

/* Trial: never started or extended, no days left; no request file is written. */

int TA_TrialDaysRemaining(uint32_t handle, uint32_t useTrialFlags, uint32_t *daysRemaining)
{
    (void)handle;
    (void)useTrialFlags;
    if (daysRemaining == NULL)
        return TA_FAIL;
    *daysRemaining = 0;
    return TA_OK;
}

int TA_UseTrial(uint32_t handle, uint32_t flags, const uint16_t *extraData)
{
    (void)handle;
    (void)flags;
    (void)extraData;
    return TA_FAIL;
}

int TA_UseTrialVerifiedRequest(uint32_t handle, const uint16_t *filename, const uint16_t *extraData)
{
    (void)handle;
    (void)filename;
    (void)extraData;
    return TA_FAIL;
}

int TA_UseTrialVerifiedFromFile(uint32_t handle, const uint16_t *filename, uint32_t flags)
{
    (void)handle;
    (void)filename;
    (void)flags;
    return TA_FAIL;
}

int TA_ExtendTrial(uint32_t handle, uint32_t useTrialFlags, const uint16_t *trialExtension)
{
    (void)handle;
    (void)useTrialFlags;
    (void)trialExtension;
    return TA_FAIL;
}
