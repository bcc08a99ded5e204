using System;
using System.Drawing;
using System.Windows.Forms;

namespace GALRARIX.Common
{
	/// <summary>A form as the owner of a dialog: its window handle and its bounds for centring.</summary>
	public class FormWrapper : IWin32Window
	{
		private readonly Form m_oForm;

		public FormWrapper(Form TheForm)
		{
			m_oForm = TheForm;
		}

		public IntPtr Handle
		{
			get { return m_oForm.Handle; }
		}

		public Rectangle Bounds
		{
			get { return m_oForm.Bounds; }
		}
	}
}
