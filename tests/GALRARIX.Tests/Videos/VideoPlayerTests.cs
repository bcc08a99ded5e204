/*
 * Tests video queue playback with a MediaPlayer whose PlayMilliseconds sets how long each file
 * plays. xUnit makes a new instance for each test, so each starts with Intro on F5 playing a.mp4
 * then b.mp4, and Break on F6 playing c.mp4. The player's own start and end events are logged as
 * started and ended, and the external controller's as screens started and screens ended. Tests
 * play by key or index, cancel, stop or drop the media player, and compare that log.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Windows.Forms;
using GALRARIX.Common;
using GALRARIX.OptionsModular;
using Xunit;

namespace GALRARIX.Tests.Videos
{
	public class VideoPlayerTests
	{
		private readonly VideoPlayer m_oPlayer = new VideoPlayer { Options = new VideoPlayerOptions() };
		/// <summary>
		/// Each file plays 60 s unless a test shortens it, so playback outlasts a test that does
		/// not wait.
		/// </summary>
		private readonly MediaPlayer m_oMedia = new MediaPlayer { PlayMilliseconds = 60000 };
		private readonly List<string> m_oLog = new List<string>();

		public VideoPlayerTests()
		{
			AddQueue("Intro", Keys.F5, "a.mp4", "b.mp4");
			AddQueue("Break", Keys.F6, "c.mp4");
			VideoPlayer.ExternalController Controller = m_oPlayer.GetExternalController();
			Controller.MediaPlayer = m_oMedia;
			m_oPlayer.PlaybackStarted += s => m_oLog.Add("started");
			m_oPlayer.PlaybackEnded += s => m_oLog.Add("ended");
			Controller.PlaybackStarted += s => m_oLog.Add("screens started");
			Controller.PlaybackEnded += s => m_oLog.Add("screens ended");
		}

		/// <summary>
		/// Adds a queue to the player's options, keeping the files in the order given.
		/// </summary>
		private void AddQueue(string Name, Keys TriggerKey, params string[] Files)
		{
			VideoPlayerOptionVideoQueue TheQueue = new VideoPlayerOptionVideoQueue();
			TheQueue.Name.Value = Name;
			TheQueue.TriggerKey.Value = TriggerKey;
			foreach (string f in Files) TheQueue.Files.Add(new FileOption { Value = f });
			m_oPlayer.Options.Queues.Add(TheQueue);
		}

		[Fact]
		public void TriggerKeyPlaysItsQueueFilesInOrderThenEnds()
		{
			// At 20 ms per file the loop below sees the whole queue finish well within its 5 s
			// limit.
			m_oMedia.PlayMilliseconds = 20;
			Assert.True(m_oPlayer.GetExternalController().TriggerKeyPressed(Keys.F5));
			Assert.True(m_oPlayer.IsPlaying);
			List<string> Played = new List<string> { m_oMedia.URL };
			Stopwatch Watch = Stopwatch.StartNew();
			// DoEvents runs pending messages so playback can move on; each new URL seen is
			// appended, giving the play order.
			while (m_oPlayer.IsPlaying && Watch.ElapsedMilliseconds < 5000)
			{
				Application.DoEvents();
				if (m_oMedia.URL != Played[Played.Count - 1]) Played.Add(m_oMedia.URL);
			}
			Assert.False(m_oPlayer.IsPlaying);
			Assert.Equal(new[] { "a.mp4", "b.mp4" }, Played);
			// Start and end are each expected once for the whole queue, not per file, with the
			// player's event before the controller's.
			Assert.Equal(new[] { "started", "screens started", "ended", "screens ended" }, m_oLog);
		}

		[Fact]
		public void KeysOfNoQueueAreLeftToTheCaller()
		{
			// F7 belongs to no queue; after Break's key is set to Keys.None, pressing None is
			// still expected unhandled.
			Assert.False(m_oPlayer.TriggerKeyPressed(Keys.F7));
			m_oPlayer.Options.Queues[1].TriggerKey.Value = Keys.None;
			Assert.False(m_oPlayer.TriggerKeyPressed(Keys.None));
			Assert.False(m_oPlayer.IsPlaying);
			Assert.Empty(m_oLog);
		}

		[Fact]
		public void CancelledTriggerPlaysNothing()
		{
			List<string> Asked = new List<string>();
			// The handler cancels every queue it is asked about, so nothing plays and nothing is
			// logged.
			m_oPlayer.ExternalTriggerQueue += (VideoPlayer s, VideoPlayerOptionVideoQueue q, ref bool Cancel) => { Asked.Add(q.Name.Value); Cancel = true; };
			// The key still belongs to the videos, so it is handled.
			Assert.True(m_oPlayer.TriggerKeyPressed(Keys.F6));
			// PlayQueue by index asks the same handler and, cancelled, returns false.
			Assert.False(m_oPlayer.GetExternalController().PlayQueue(0));
			Assert.Equal(new[] { "Break", "Intro" }, Asked);
			Assert.False(m_oPlayer.IsPlaying);
			Assert.False(m_oMedia.IsPlaying);
			Assert.Empty(m_oLog);
		}

		[Fact]
		public void StopPlaybackEndsItOnce()
		{
			m_oPlayer.GetExternalController().PlayQueue(1);
			m_oPlayer.StopPlayback();
			// The second StopPlayback is expected to log no second end.
			m_oPlayer.StopPlayback();
			Assert.False(m_oPlayer.IsPlaying);
			Assert.False(m_oMedia.IsPlaying);
			Assert.Equal(new[] { "started", "screens started", "ended", "screens ended" }, m_oLog);
		}

		[Fact]
		public void ControllerSkipsFilesAndLosingTheMediaPlayerEndsPlayback()
		{
			VideoPlayer.ExternalController Controller = m_oPlayer.GetExternalController();
			Assert.True(Controller.PlayQueue(0));
			// PlayNext skips from a.mp4 to b.mp4.
			Controller.PlayNext();
			Assert.Equal("b.mp4", m_oMedia.URL);
			// Another queue replaces the one playing.
			Assert.True(Controller.PlayQueue(1));
			Assert.Equal("c.mp4", m_oMedia.URL);
			Assert.True(Controller.IsPlaying);
			Controller.MediaPlayer = null;
			Assert.False(Controller.IsPlaying);
			Assert.False(m_oMedia.IsPlaying);
			Assert.False(Controller.PlayQueue(0));
			// The replaced queue logs a second start with no end before it; only the loss of the
			// media player logs the end.
			Assert.Equal(new[] { "started", "screens started", "started", "screens started", "ended", "screens ended" }, m_oLog);
		}
	}
}
