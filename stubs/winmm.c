/* Stand-in for winmm.dll's PlaySound, called on every POS key press (Module1.PlayKeySound).
 * There is no sound device here: it plays nothing and reports success. Built as libwinmm.so. */
int PlaySound(const char *name, int hmod, int flags)
{
    (void)name; (void)hmod; (void)flags;
    return 1;
}
