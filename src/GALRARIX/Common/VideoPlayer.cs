using System;
using System.Windows.Forms;

namespace GALRARIX.Common
{
	/// <summary>
	/// Plays the video queues of its Options on the MediaPlayer its ExternalController holds: the
	/// files of a queue one after another, then playback ends. A queue is started from outside (its
	/// trigger key, the control screen, the web remote) after ExternalTriggerQueue, whose handlers
	/// can refuse it. Starting a queue while another plays replaces it.
	/// </summary>
	public class VideoPlayer
	{
		public delegate void PlaybackStartedEventHandler(VideoPlayer sender);
		public delegate void PlaybackEndedEventHandler(VideoPlayer sender);
		public delegate void ExternalTriggerQueueEventHandler(VideoPlayer sender, VideoPlayerOptionVideoQueue TheQueue, ref bool Cancel);

		public event PlaybackStartedEventHandler PlaybackStarted;
		public event PlaybackEndedEventHandler PlaybackEnded;
		/// <summary>Raised before a queue starts; setting Cancel refuses it.</summary>
		public event ExternalTriggerQueueEventHandler ExternalTriggerQueue;

		private readonly ExternalController m_oController;
		private MediaPlayer m_oMediaPlayer;
		// The queue playing, null when nothing plays, and the index of its file playing.
		private VideoPlayerOptionVideoQueue m_oQueue;
		private int m_iFileIndex;
		// Set while this class stops the media player itself, so its end event is not taken for the file's end.
		private bool m_bStopping;

		public VideoPlayer()
		{
			m_oController = new ExternalController(this);
		}

		public VideoPlayerOptions Options { get; set; }

		public bool IsPlaying
		{
			get { return m_oQueue != null; }
		}

		public ExternalController GetExternalController()
		{
			return m_oController;
		}

		/// <summary>
		/// Starts the queue whose trigger key TheKey is (the first one). False when no queue has
		/// that key; true even when the start is refused.
		/// </summary>
		public bool TriggerKeyPressed(Keys TheKey)
		{
			if (TheKey == Keys.None || Options == null) return false;
			foreach (VideoPlayerOptionVideoQueue TheQueue in Options.Queues)
			{
				if (TheQueue.TriggerKey.Value == TheKey)
				{
					TriggerQueue(TheQueue);
					return true;
				}
			}
			return false;
		}

		/// <summary>Ends playback, raising PlaybackEnded; does nothing when nothing plays.</summary>
		public void StopPlayback()
		{
			if (m_oQueue == null) return;
			StopMediaPlayer();
			EndPlayback();
		}

		/// <summary>
		/// Plays TheQueue from its first file unless an ExternalTriggerQueue handler refuses it.
		/// False when refused, or when there is no media player or no file to play.
		/// </summary>
		private bool TriggerQueue(VideoPlayerOptionVideoQueue TheQueue)
		{
			bool Cancel = false;
			ExternalTriggerQueue?.Invoke(this, TheQueue, ref Cancel);
			if (Cancel || m_oMediaPlayer == null || TheQueue.Files.Count == 0) return false;
			StopMediaPlayer();
			m_oQueue = TheQueue;
			PlaybackStarted?.Invoke(this);
			m_oController.OnPlaybackStarted();
			PlayFile(0);
			return true;
		}

		/// <summary>Skips to the next file of the playing queue; after the last one playback ends.</summary>
		private void PlayNext()
		{
			if (m_oQueue == null) return;
			StopMediaPlayer();
			PlayFile(m_iFileIndex + 1);
		}

		private void PlayFile(int Index)
		{
			if (m_oQueue == null) return;
			if (Index >= m_oQueue.Files.Count)
			{
				EndPlayback();
				return;
			}
			m_iFileIndex = Index;
			m_oMediaPlayer.URL = m_oQueue.Files[Index].Value;
			m_oMediaPlayer.Play();
		}

		private void EndPlayback()
		{
			m_oQueue = null;
			PlaybackEnded?.Invoke(this);
			m_oController.OnPlaybackEnded();
		}

		private void StopMediaPlayer()
		{
			if (m_oMediaPlayer == null) return;
			m_bStopping = true;
			try
			{
				m_oMediaPlayer.Stop();
			}
			finally
			{
				m_bStopping = false;
			}
		}

		private void MediaPlayer_MediaEnded(object sender, EventArgs e)
		{
			if (!m_bStopping) PlayFile(m_iFileIndex + 1);
		}

		/// <summary>A new media player (or none) ends what the old one played.</summary>
		private void SetMediaPlayer(MediaPlayer ThePlayer)
		{
			if (ReferenceEquals(ThePlayer, m_oMediaPlayer)) return;
			StopPlayback();
			if (m_oMediaPlayer != null) m_oMediaPlayer.MediaEnded -= MediaPlayer_MediaEnded;
			m_oMediaPlayer = ThePlayer;
			if (m_oMediaPlayer != null) m_oMediaPlayer.MediaEnded += MediaPlayer_MediaEnded;
		}

		/// <summary>
		/// What the screens, the keys and the web remote use of a VideoPlayer: the media player it
		/// plays on, its playback events, and starting and stopping queues. Every start goes
		/// through the player's ExternalTriggerQueue.
		/// </summary>
		public class ExternalController
		{
			public delegate void PlaybackStartedEventHandler(ExternalController sender);
			public delegate void PlaybackEndedEventHandler(ExternalController sender);

			public event PlaybackStartedEventHandler PlaybackStarted;
			public event PlaybackEndedEventHandler PlaybackEnded;

			private readonly VideoPlayer m_oPlayer;

			internal ExternalController(VideoPlayer ThePlayer)
			{
				m_oPlayer = ThePlayer;
			}

			/// <summary>The player videos play on; null when no screen offers one, and nothing can play.</summary>
			public MediaPlayer MediaPlayer
			{
				get { return m_oPlayer.m_oMediaPlayer; }
				set { m_oPlayer.SetMediaPlayer(value); }
			}

			public bool IsPlaying
			{
				get { return m_oPlayer.IsPlaying; }
			}

			/// <summary>False when no queue has TheKey as its trigger key.</summary>
			public bool TriggerKeyPressed(Keys TheKey)
			{
				return m_oPlayer.TriggerKeyPressed(TheKey);
			}

			/// <summary>False when the start is refused or nothing can play.</summary>
			public bool PlayQueue(VideoPlayerOptionVideoQueue TheQueue)
			{
				return m_oPlayer.TriggerQueue(TheQueue);
			}

			/// <summary>Plays the queue at Index of the player's options' queues; false when there is none.</summary>
			public bool PlayQueue(int Index)
			{
				VideoPlayerOptions Options = m_oPlayer.Options;
				if (Options == null || Index < 0 || Index >= Options.Queues.Count) return false;
				return PlayQueue(Options.Queues[Index]);
			}

			public void StopPlayback()
			{
				m_oPlayer.StopPlayback();
			}

			/// <summary>Skips to the next file of the playing queue; after the last one playback ends.</summary>
			public void PlayNext()
			{
				m_oPlayer.PlayNext();
			}

			internal void OnPlaybackStarted()
			{
				PlaybackStarted?.Invoke(this);
			}

			internal void OnPlaybackEnded()
			{
				PlaybackEnded?.Invoke(this);
			}
		}
	}
}
