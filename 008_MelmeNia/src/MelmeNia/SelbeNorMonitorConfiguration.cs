using System.Runtime.CompilerServices;

namespace MelmeNia
{
    public class SelbeNorMonitorConfiguration
    {
        // Fields
        public int interval = 0x4e20;

    }
}
