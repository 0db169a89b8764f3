/* Stand-in for the advapi32.dll token calls that come before a power-off request
   (OpenProcessToken, LookupPrivilegeValue, AdjustTokenPrivileges): every privilege is granted. */
int OpenProcessToken(void *process, int access, void **token)
{
    (void)process; (void)access;
    *token = (void *)1;
    return 1;
}

int LookupPrivilegeValue(const char *system, const char *name, long long *luid)
{
    (void)system; (void)name;
    *luid = 0x13;
    return 1;
}

int LookupPrivilegeValueW(const void *system, const void *name, long long *luid)
{
    return LookupPrivilegeValue(system, name, luid);
}

int AdjustTokenPrivileges(void *token, int disable, void *state, int length, void *previous, void *returned)
{
    (void)token; (void)disable; (void)state; (void)length; (void)previous; (void)returned;
    return 1;
}
