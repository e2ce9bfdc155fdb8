/*
 * Exposes images embedded in the assembly as Bitmap properties, each looked up by name through one
 * shared ResourceManager.
 */
using System.Drawing;
using System.Resources;

namespace HDServer1.IpScanner.Properties
{
    /// <summary>The images of Resources.resx.</summary>
    internal static class Resources
    {
        /// <summary>
        /// The base name must match the embedded resource's full name, or every GetObject call
        /// fails.
        /// </summary>
        static readonly ResourceManager rm = new ResourceManager("HDServer1.IpScanner.Properties.Resources", typeof(Resources).Assembly);

        /// <summary>
        /// GetObject gives null for an unknown name, and the cast then passes that null on.
        /// </summary>
        internal static Bitmap earth { get { return (Bitmap)rm.GetObject("earth"); } }
        internal static Bitmap icons8_checked_checkbox_24 { get { return (Bitmap)rm.GetObject("icons8_checked_checkbox_24"); } }
        internal static Bitmap icons8_select_none_24 { get { return (Bitmap)rm.GetObject("icons8_select_none_24"); } }
        internal static Bitmap icons8_invert_selection_24 { get { return (Bitmap)rm.GetObject("icons8_invert_selection_24"); } }
    }
}
