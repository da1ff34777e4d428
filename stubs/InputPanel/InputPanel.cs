// Stand-in for the device's soft-keyboard component (Microsoft.WindowsCE.Forms.InputPanel), which
// exists only on Windows Mobile. It shows no keyboard; it only lets Form1 build and start.
using System.ComponentModel;

namespace Microsoft.WindowsCE.Forms
{
    public class InputPanel : Component
    {
        public InputPanel(IContainer container)
        {
            container.Add(this);
        }
    }
}
