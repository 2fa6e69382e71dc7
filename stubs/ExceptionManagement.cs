// Stand-in for the Exception Management Application Block (Microsoft.ApplicationBlocks.ExceptionManagement):
// Publish writes the exception to System.Diagnostics.Trace.
using System;
using System.Diagnostics;

namespace Microsoft.ApplicationBlocks.ExceptionManagement
{
    public static class ExceptionManager
    {
        public static void Publish(Exception exception)
        {
            Trace.WriteLine(exception.ToString(), "Exception");
            Trace.Flush();
        }
    }
}
