using System.ComponentModel;
using System.Data;
using System.Windows.Forms;

namespace MusicLibrary
{
	/// <summary>
	/// Summary description for Form1.
	/// </summary>
	public class Form1 : Form
	{
		private Button button1;
		private Button button2;
		private MainMenu mainMenu1;
		private Button Add;
		private Button Delete;
		private CheckedListBox checkedListBox;
		private DataView dataView1;

		private Button Quit;

		/// <summary>
		/// Raw C file handle. The Dispose below never calls fclose, so whichever code opens it must
		/// also close it.
		/// </summary>
		private unsafe _iobuf* fHandle;
		private int dIndex;
		private int dRecID;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.Windows.Forms.Label label1;
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Managed components are released only when disposing is true; on the finalizer path
			// they may already be gone.
			if( disposing )
			{
				if (components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
	}
}
