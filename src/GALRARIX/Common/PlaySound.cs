using System.Media;
using System.Threading;

namespace GALRARIX.Common
{
	/// <summary>Plays a .wav file once or looping; IsLooping is true only while looping playback runs.</summary>
	public class PlaySound
	{
		private readonly SoundPlayer m_oPlayer = new SoundPlayer();
		private bool m_bIsLooping;
		// Counts the plays and stops: a looping playback runs while the count is the one it started with.
		private volatile int m_iPlayCount;

		public string SoundLocation
		{
			get { return m_oPlayer.SoundLocation; }
			set { m_oPlayer.SoundLocation = value; }
		}

		public bool IsLooping
		{
			get { return m_bIsLooping; }
		}

		public void PlayOnce()
		{
			m_bIsLooping = false;
			m_iPlayCount++;
			m_oPlayer.Play();
		}

		public void PlayLooping()
		{
			m_bIsLooping = true;
			int PlayCount = ++m_iPlayCount;
			// Looped here, not by SoundPlayer.PlayLooping: under Mono that loop never ends when Stop
			// comes before it has started, as on a short press of the buzzer.
			// One loop plays at a time: the one a quick new press starts waits for the last to end.
			ThreadPool.QueueUserWorkItem(State =>
			{
				lock (m_oPlayer)
				{
					while (PlayCount == m_iPlayCount)
						m_oPlayer.PlaySync();
				}
			});
		}

		/// <summary>Ends playback of either kind.</summary>
		public void StopPlaying()
		{
			m_bIsLooping = false;
			m_iPlayCount++;
			m_oPlayer.Stop();
		}
	}
}
