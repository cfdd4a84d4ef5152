// Stand-in for Leadtools.Multimedia.Common, written from UnlockSupport: the stand-in has no key
// to check against, so UnlockModule refuses every key and the modules stay locked.
using System;

namespace Leadtools.Multimedia.Common
{
    public enum LockType
    {
        RUN_TIME_KEY = 2
    }

    public static class MultimediaSupport
    {
        public static void UnlockModule(string key, LockType type, string applicationId)
        {
            throw new ArgumentException("The key is not accepted.", nameof(key));
        }

        // Nothing was unlocked, so there is nothing to lock.
        public static void LockModules(LockType type, string applicationId)
        {
        }
    }
}
