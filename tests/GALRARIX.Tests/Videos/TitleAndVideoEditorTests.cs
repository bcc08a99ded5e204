/*
 * Drives the content display and video editor controls on a shown form and checks that edits in an
 * editor reach the shared options and, through them, the display. The first test links a display
 * and its selector only through one options object; the second uses an editor subclass whose file
 * picker returns a fixed list, then works the queue and file buttons.
 */
using System.Linq;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.Options;
using GALRARIX.OptionsModularUI;
using Xunit;

namespace GALRARIX.Tests.Videos
{
	public class TitleAndVideoEditorTests
	{
		[Fact]
		public void TitleDisplayFollowsTheChoiceMadeInItsEditor()
		{
			// The display and the editor share this options object and have no other link between
			// them.
			ContentDisplayOptions Options = new ContentDisplayOptions { Message = { Value = "Finals" } };
			using (Form f = new Form())
			{
				ContentDisplay Display = new ContentDisplay { Options = Options };
				ContentDisplaySelect Editor = new ContentDisplaySelect { Options = Options };
				f.Controls.AddRange(new Control[] { Display, Editor });
				f.Show();
				PictureBox Picture = Display.Controls.OfType<PictureBox>().Single();
				// With message content chosen, the picture box starts hidden and the editor's text
				// box shows the message.
				Assert.False(Picture.Visible);
				Assert.Equal("Finals", Editor.Controls.OfType<TextSelect>().Single().Text);

				Editor.Controls.OfType<PictureSelect>().Single().Picture = "banner.png";
				// The last radio button picks picture content; the options, then the display,
				// follow, and the path set just before becomes the image location.
				Editor.Controls.OfType<RadioButton>().Last().Checked = true;
				Assert.Equal(ContentDisplayOptions.ContentTypeEnum.Picture, Options.ContentType.Value);
				Assert.True(Picture.Visible);
				Assert.Equal("banner.png", Picture.ImageLocation);

				// Setting the option directly hides the picture and checks the first radio button,
				// so the editor follows the options too.
				Options.ContentType.Value = ContentDisplayOptions.ContentTypeEnum.Message;
				Assert.False(Picture.Visible);
				Assert.True(Editor.Controls.OfType<RadioButton>().First().Checked);
			}
		}

		/// <summary>
		/// Returns two fixed file names in place of the file picker, so the add-file button needs
		/// no user.
		/// </summary>
		private class TestVideoPlayerSelect : VideoPlayerSelect
		{
			protected override string[] PickVideoFiles()
			{
				return new[] { "a.mp4", "b.mp4" };
			}
		}

		[Fact]
		public void VideosTabEditsQueuesTheirKeysAndFiles()
		{
			VideoPlayerOptions Options = new VideoPlayerOptions();
			using (Form f = new Form())
			{
				VideoPlayerSelect Editor = new TestVideoPlayerSelect { Options = Options };
				f.Controls.Add(Editor);
				f.Show();
				Button[] Buttons = Editor.Controls.OfType<Button>().ToArray();   // add, remove queue, add, remove file
				Buttons[0].PerformClick();
				Editor.Controls.OfType<TextSelect>().Single().Text = "Intro";
				Editor.Controls.OfType<KeySelect>().Single().CaptureKey(Keys.F5);
				// Adding files appends a.mp4 and b.mp4; removing with index 0 selected leaves only
				// b.mp4.
				Buttons[2].PerformClick();
				ListBox Files = Editor.Controls.OfType<ListBox>().Last();
				Files.SelectedIndex = 0;
				Buttons[3].PerformClick();
				VideoPlayerOptionVideoQueue TheQueue = Options.Queues.Single();
				Assert.Equal("Intro", TheQueue.Name.Value);
				Assert.Equal(Keys.F5, TheQueue.TriggerKey.Value);
				Assert.Equal(new[] { "b.mp4" }, TheQueue.Files.Select(x => x.Value));
				// The first list box lists the queues by name.
				Assert.Equal("Intro", Editor.Controls.OfType<ListBox>().First().Items[0]);

				// The remove-queue button is expected to leave Options.Queues empty.
				Buttons[1].PerformClick();
				Assert.Empty(Options.Queues);
			}
		}
	}
}
