/*
 * Connects to COM events through a connection point container. The constructor stores the
 * container, Init looks up one connection point by a fixed GUID and creates a list for sink
 * helpers, and Dispose runs the finalizer early.
 */
namespace Model
{
    internal sealed partial class _IModelerEvents_EventProvider : Model._IModelerEvents_Event, System.IDisposable {
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        private System.Collections.ArrayList m_aEventSinkHelpers;

        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            System.Guid g = new System.Guid(new byte[] {
                        130,
                        137,
                        18,
                        77,
                        169,
                        223,
                        80,
                        70,
                        162,
                        108,
                        222,
                        53,
                        92,
                        40,
                        130,
                        24});
            // The connection point is looked up on the stored container, so the constructor must
            // run before Init.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(pCP));
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public _IModelerEvents_EventProvider(object container) {
            // The cast throws InvalidCastException if the object does not implement
            // IConnectionPointContainer, while a null container passes and is stored as null.
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }

        public void Dispose() {
            // Reflection is needed because C# cannot call Finalize directly. SuppressFinalize
            // afterwards stops the garbage collector from running it a second time.
            this.GetType().GetMethod("Finalize", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
