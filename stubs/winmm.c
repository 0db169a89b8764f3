/* Stand-in for winmm.dll's wave output volume (waveOutGetVolume / waveOutSetVolume): there is no
   sound card here, so the volume (low word left, high word right) is only kept. */
static unsigned volume = 0xFFFFFFFF;

int waveOutGetVolume(void *hwo, unsigned *dwVolume)
{
    (void)hwo;
    *dwVolume = volume;
    return 0;
}

int waveOutSetVolume(void *hwo, unsigned dwVolume)
{
    (void)hwo;
    volume = dwVolume;
    return 0;
}
