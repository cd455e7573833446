namespace SolidEdgeFramework
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// The finalizer's work of an event provider, which its Dispose runs now: what the last-sink
    /// branch of a remove does, for every sink still listed, under the provider's lock. Like any
    /// finalizer it does not throw: a failure ends it quietly.
    /// </summary>
    internal static class EventProviderFinalizer
    {
        internal static void UnadviseAll(object provider, ref IConnectionPoint connectionPoint, ref ArrayList sinkHelpers, Func<object, int> cookieOf)
        {
            lock (provider)
            {
                try
                {
                    if (connectionPoint == null)
                        return;

                    foreach (object sinkHelper in sinkHelpers)
                        connectionPoint.Unadvise(cookieOf(sinkHelper));

                    Marshal.ReleaseComObject(connectionPoint);
                    connectionPoint = null;
                    sinkHelpers = null;
                }
                catch (Exception)
                {
                }
            }
        }
    }
}
