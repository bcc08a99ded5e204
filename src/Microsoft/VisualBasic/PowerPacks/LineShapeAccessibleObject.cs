/*
 * Accessibility object for a LineShape that exposes its owner typed as LineShape.
 */
#region "Imports"
using System.ComponentModel;
#endregion

namespace Microsoft.VisualBasic.PowerPacks
{
	sealed class LineShapeAccessibleObject : ShapeAccessibleObject
	{
		#region "Constructor"
        [EditorBrowsable(EditorBrowsableState.Always)]
        public LineShapeAccessibleObject(LineShape ownerObject) : base(ownerObject)
        {
        }
        #endregion

		/// <summary>
		/// Hides the inherited Owner, and the cast throws if the base owner isn't a LineShape.
		/// </summary>
		public new LineShape Owner
		{
			get
			{
				return (LineShape)base.Owner;
			}
		}
	}
}
