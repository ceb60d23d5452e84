using System;
using System.Windows.Forms;

namespace MusicLibrary
{
	/// <summary>
	/// Shows the Add Library Entry dialog with the defaults from App.config and prints the artist
	/// and title when the user presses Add.
	/// </summary>
	class Program
	{
		[STAThread]
		static void Main()
		{
			AddEntryForm form = new AddEntryForm();
			if (form.ShowDialog() == DialogResult.OK)
			{
				Console.WriteLine("Artist: " + form.GetArtistStr());
				Console.WriteLine("Title: " + form.GetTitleStr());
			}
			form.Dispose();
		}
	}
}
