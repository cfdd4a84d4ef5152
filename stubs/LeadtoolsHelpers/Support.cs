// Stand-in for the imaging toolkit's Support helper: sets no licence key; the stand-in toolkit has no evaluation period to expire.
public static class Support
{
    /// <summary>The stand-in toolkit needs no key, so none is set.</summary>
    public static void SetLicense()
    {
    }

    /// <summary>False: the stand-in toolkit has no evaluation period.</summary>
    public static bool KernelExpired
    {
        get { return false; }
    }
}
