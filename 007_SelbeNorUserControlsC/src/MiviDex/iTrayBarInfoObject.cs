/*
 * Contract for tray-bar panels that redraw themselves from a given instrument object.
 */
#pragma warning disable 1591

namespace SelbeNorUserControlsC.MiviDex
{
    public interface iTrayBarInfoObject
    {
        void refresh(object instrument);
    }
}
