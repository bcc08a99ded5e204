using GALRARIX.OptionsModular;

namespace GALRARIX.Common
{
	/// <summary>The settings of a VideoPlayer: its video queues.</summary>
	public class VideoPlayerOptions : BaseOptionObject
	{
		public BaseOptionList<VideoPlayerOptionVideoQueue> Queues;

		public VideoPlayerOptions()
		{
			Queues = new BaseOptionList<VideoPlayerOptionVideoQueue>();
		}
	}

	/// <summary>
	/// A video queue: its files play one after another, in list order. Its trigger key (none by
	/// default) starts it.
	/// </summary>
	public class VideoPlayerOptionVideoQueue : BaseOptionObject
	{
		public StringOption Name;
		public BaseOptionList<FileOption> Files;
		public KeyOption TriggerKey;

		public VideoPlayerOptionVideoQueue()
		{
			Name = new StringOption();
			Files = new BaseOptionList<FileOption>();
			TriggerKey = new KeyOption(null, System.Windows.Forms.Keys.None);
		}
	}
}
