/*
 * Declares a contract that exposes a read-only integer identifier for a selected object.
 */
namespace TELTATRA.PELSALIA.OBDALIO.View.Interfaces {
    public interface IObjectSelection {
        int SelectedObjectId {
            get;
        }
    }
}
