/*
 * Holds the transport mode passed to the constructor and a public bindable list of
 * PackingInspectorItem entries, which starts empty for callers to fill.
 */
using TELTATRA.PELSALIA.Base.Regulations;
using System.ComponentModel;

namespace TELTATRA.PELSALIA.Base.Models
{
    public class PackingInspector
    {
        Client.TransportMode transportMode = new Client.TransportMode();
        public BindingList<PackingInspectorItem> PackingInspectorItems = new BindingList<PackingInspectorItem>();

        public PackingInspector(Client.TransportMode TransportMode)
        {
            this.transportMode = TransportMode;
        }
    }
}
