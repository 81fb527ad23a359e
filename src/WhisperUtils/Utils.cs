/*
 * Formats times for console and JSON output: a TimeSpan or a count of milliseconds becomes an
 * hh:mm:ss,fff string (1500 ms gives 00:00:01,500), or whole milliseconds.
 */
using System;

namespace WhisperUtils
{
    public class Utils
    {
        public static string GetTimeCode(TimeSpan time) { 
            return time.ToString(@"hh\:mm\:ss\,fff");
        }

        public static string GetTimeCode(long milliseconds) { 
            return GetTimeCode(TimeSpan.FromMilliseconds(milliseconds));
        }

        public static long GetOffset(TimeSpan time) {
            return (long)time.TotalMilliseconds;
        }
    }
}
