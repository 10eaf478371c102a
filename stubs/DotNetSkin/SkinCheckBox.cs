// Stand-in for the DotNetSkin skin library, which is not served: SkinCheckBox is a plain CheckBox
// (the skin only changed its look). Only the member 027_Inscripciones uses.
using System.Windows.Forms;

namespace DotNetSkin.SkinControls
{
    public class SkinCheckBox : CheckBox
    {
    }
}
