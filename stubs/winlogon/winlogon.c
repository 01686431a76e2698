/* Stand-in for the Windows logon functions that Impersonator calls (advapi32's LogonUser,
 * DuplicateToken and RevertToSelf, kernel32's CloseHandle), built as libadvapi32.so and
 * libkernel32.so for Mono's DllImport. A token is the uid of an account of this machine; the
 * password is not checked. An unknown user fails with errno 1326, the Windows logon failure. */
#include <errno.h>
#include <pwd.h>
#include <stdint.h>

#define ERROR_LOGON_FAILURE 1326

int LogonUser(const char *user, const char *domain, const char *password, int type,
              int provider, intptr_t *token)
{
    struct passwd *account = getpwnam(user);

    if (!account) {
        errno = ERROR_LOGON_FAILURE;
        return 0;
    }
    *token = (intptr_t)account->pw_uid;
    return 1;
}

int DuplicateToken(intptr_t token, int level, intptr_t *newToken)
{
    *newToken = token;
    return 1;
}

int RevertToSelf(void)
{
    return 1;
}

int CloseHandle(intptr_t handle)
{
    return 1;
}
