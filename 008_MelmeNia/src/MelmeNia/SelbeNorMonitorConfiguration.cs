/*
 * Holds the MelmeNia timer period in milliseconds, 20000 by default.
 */
using System.Runtime.CompilerServices;

namespace MelmeNia
{
    public class SelbeNorMonitorConfiguration
    {
        // Fields
        public int interval = 20000;

    }
}
