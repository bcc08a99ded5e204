using System.Media;

namespace GALRARIX.Common
{
	/// <summary>Plays a .wav file once or looping; IsLooping is true only while looping playback runs.</summary>
	public class PlaySound
	{
		private readonly SoundPlayer m_oPlayer = new SoundPlayer();
		private bool m_bIsLooping;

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
			m_oPlayer.Play();
		}

		public void PlayLooping()
		{
			m_bIsLooping = true;
			m_oPlayer.PlayLooping();
		}

		/// <summary>Ends playback of either kind.</summary>
		public void StopPlaying()
		{
			m_bIsLooping = false;
			m_oPlayer.Stop();
		}
	}
}
