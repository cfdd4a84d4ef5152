// Stand-in for the imaging toolkit's Support helper. SetLicense sets no key, since no licence key
// exists here, so the stand-in toolkit counts as expired: KernelExpired is true. It is a static
// that only a test's own call sets to false; no program code, setting, file, environment variable
// or date changes it.
public static class Support
{
    /// <summary>No licence key exists for the stand-in toolkit, so none is set.</summary>
    public static void SetLicense()
    {
    }

    /// <summary>True: no licence key was set. Only a test's own call sets it to false.</summary>
    public static bool KernelExpired { get; set; } = true;
}
