using System;
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.Options;
using GALRARIX.OptionsModular;

namespace GALRARIX.OptionsModularUI
{
	/// <summary>
	/// Edits the video queues: adds and removes queues, and edits the selected queue's name, its
	/// trigger key and its files, which play in the order listed. It edits its VideoPlayerOptions
	/// directly; setting Options again shows them afresh.
	/// </summary>
	public class VideoPlayerSelect : UserControl
	{
		private Label m_oQueuesLabel = new Label();
		private ListBox m_oQueues = new ListBox();
		private Button m_oAddQueue = new Button();
		private Button m_oRemoveQueue = new Button();
		private TextSelect m_oName = new TextSelect();
		private KeySelect m_oKey = new KeySelect();
		private Label m_oFilesLabel = new Label();
		private ListBox m_oFiles = new ListBox();
		private Button m_oAddFiles = new Button();
		private Button m_oRemoveFile = new Button();
		private VideoPlayerOptions m_oOptions;
		// Set while the editors are filled from the options, so their change events write nothing back.
		private bool m_bLoading;

		public VideoPlayerSelect()
		{
			m_oQueuesLabel.Text = "Video queues:";
			m_oAddQueue.Text = "Add";
			m_oRemoveQueue.Text = "Remove";
			m_oName.TextLabel = "Name:";
			m_oKey.KeyLabel = "Trigger key:";
			m_oFilesLabel.Text = "Videos, played in this order:";
			m_oFiles.HorizontalScrollbar = true;
			m_oAddFiles.Text = "Add...";
			m_oRemoveFile.Text = "Remove";
			m_oQueues.SelectedIndexChanged += (s, e) => { if (!m_bLoading) ShowQueue(); };
			m_oAddQueue.Click += (s, e) => AddQueue();
			m_oRemoveQueue.Click += (s, e) => RemoveQueue();
			m_oName.TextChanged += Name_TextChanged;
			m_oKey.KeyCodeChanged += (s, e) => { if (!m_bLoading && SelectedQueue != null) SelectedQueue.TriggerKey.Value = m_oKey.KeyCode; };
			m_oAddFiles.Click += (s, e) => AddFiles();
			m_oRemoveFile.Click += (s, e) => RemoveFile();
			Controls.AddRange(new Control[] { m_oQueuesLabel, m_oQueues, m_oAddQueue, m_oRemoveQueue, m_oName, m_oKey,
				m_oFilesLabel, m_oFiles, m_oAddFiles, m_oRemoveFile });
			m_oQueuesLabel.SetBounds(0, 0, 314, 16);
			m_oQueues.SetBounds(0, 18, 220, 95);
			m_oAddQueue.SetBounds(226, 18, 88, 23);
			m_oRemoveQueue.SetBounds(226, 45, 88, 23);
			m_oName.LabelWidth = m_oKey.LabelWidth = 80;
			m_oName.BoxWidth = 234;
			m_oKey.BoxWidth = 120;
			m_oName.SetBounds(0, 122, 314, 20);
			m_oKey.SetBounds(0, 148, 314, 20);
			m_oFilesLabel.SetBounds(0, 176, 314, 16);
			m_oFiles.SetBounds(0, 194, 220, 170);
			m_oAddFiles.SetBounds(226, 194, 88, 23);
			m_oRemoveFile.SetBounds(226, 221, 88, 23);
			Size = new Size(314, 369);
			ShowQueue();
		}

		public VideoPlayerOptions Options
		{
			get { return m_oOptions; }
			set { m_oOptions = value; ShowQueues(0); }
		}

		/// <summary>The program's name, in the title of the file picker.</summary>
		public string ProgramName { get; set; }

		private VideoPlayerOptionVideoQueue SelectedQueue
		{
			get { return m_oOptions == null || m_oQueues.SelectedIndex < 0 ? null : m_oOptions.Queues[m_oQueues.SelectedIndex]; }
		}

		/// <summary>Lists the queues and selects the one at Index (the last one when Index is past the end).</summary>
		private void ShowQueues(int Index)
		{
			m_bLoading = true;
			m_oQueues.Items.Clear();
			if (m_oOptions != null)
			{
				foreach (VideoPlayerOptionVideoQueue TheQueue in m_oOptions.Queues) m_oQueues.Items.Add(TheQueue.Name.Value);
			}
			m_oQueues.SelectedIndex = Math.Min(Index, m_oQueues.Items.Count - 1);
			m_bLoading = false;
			ShowQueue();
		}

		/// <summary>Fills the editors from the selected queue; with none selected they are empty and disabled.</summary>
		private void ShowQueue()
		{
			VideoPlayerOptionVideoQueue TheQueue = SelectedQueue;
			m_bLoading = true;
			m_oName.Text = TheQueue == null ? "" : TheQueue.Name.Value;
			m_oKey.KeyCode = TheQueue == null ? Keys.None : TheQueue.TriggerKey.Value;
			m_oFiles.Items.Clear();
			if (TheQueue != null)
			{
				foreach (FileOption TheFile in TheQueue.Files) m_oFiles.Items.Add(TheFile.Value);
			}
			m_bLoading = false;
			foreach (Control Editor in new Control[] { m_oRemoveQueue, m_oName, m_oKey, m_oFiles, m_oAddFiles, m_oRemoveFile })
				Editor.Enabled = TheQueue != null;
		}

		private void Name_TextChanged(object sender, EventArgs e)
		{
			if (m_bLoading || SelectedQueue == null) return;
			SelectedQueue.Name.Value = m_oName.Text;
			m_bLoading = true;
			m_oQueues.Items[m_oQueues.SelectedIndex] = m_oName.Text;
			m_bLoading = false;
		}

		private void AddQueue()
		{
			if (m_oOptions == null) return;
			VideoPlayerOptionVideoQueue TheQueue = new VideoPlayerOptionVideoQueue();
			TheQueue.Name.Value = "Video queue " + (m_oOptions.Queues.Count + 1);
			m_oOptions.Queues.Add(TheQueue);
			ShowQueues(m_oOptions.Queues.Count - 1);
		}

		private void RemoveQueue()
		{
			int Index = m_oQueues.SelectedIndex;
			if (Index < 0) return;
			m_oOptions.Queues.RemoveAt(Index);
			ShowQueues(Index);
		}

		private void AddFiles()
		{
			VideoPlayerOptionVideoQueue TheQueue = SelectedQueue;
			if (TheQueue == null) return;
			foreach (string ThePath in PickVideoFiles()) TheQueue.Files.Add(new FileOption { Value = ThePath });
			ShowQueue();
		}

		private void RemoveFile()
		{
			int Index = m_oFiles.SelectedIndex;
			if (SelectedQueue == null || Index < 0) return;
			SelectedQueue.Files.RemoveAt(Index);
			ShowQueue();
			m_oFiles.SelectedIndex = Math.Min(Index, m_oFiles.Items.Count - 1);
		}

		/// <summary>Asks the user for video files; none when the picker is cancelled.</summary>
		protected virtual string[] PickVideoFiles()
		{
			using (OpenFileDialog Dialog = new OpenFileDialog())
			{
				Dialog.Title = string.IsNullOrEmpty(ProgramName) ? "Add videos" : ProgramName + ": add videos";
				Dialog.Filter = "Videos|*.avi;*.mp4;*.m4v;*.mov;*.mpg;*.mpeg;*.wmv;*.mkv|All files|*.*";
				Dialog.Multiselect = true;
				return Dialog.ShowDialog(FindForm()) == DialogResult.OK ? Dialog.FileNames : new string[0];
			}
		}
	}
}
