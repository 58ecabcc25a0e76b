/*
 * Declares an enumeration selecting no image, the original image, or the result.
 */
using System.Windows.Forms;

namespace Neurotec.Biometrics.Gui
{
	#region Public enumerations

	public enum ShownImage
	{
		None,
		Original,
		Result,
	}

	#endregion
}
