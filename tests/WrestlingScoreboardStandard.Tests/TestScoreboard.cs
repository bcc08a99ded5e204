using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using GALRARIX.Scoreboard;
using Microsoft.Win32;
using Wrestling_Scoreboard_Standard;

namespace WrestlingScoreboardStandard.Tests
{
    /// <summary>
    /// The program started as Main starts it (Launch, then its message loop pumped by the test),
    /// under a registry key of its own, with its modal windows answered by a DialogAnswerer.
    /// </summary>
    internal class TestScoreboard : Wrestling_Scoreboard_Standard.WrestlingScoreboardStandard, IDisposable
    {
        private readonly string m_sName;
        public readonly DialogAnswerer Dialogs = new DialogAnswerer();

        private TestScoreboard(string Name)
        {
            m_sName = Name;
        }

        public override string ProgramName
        {
            get { return m_sName; }
        }

        /// <summary>The registry key under which this run keeps its options, profile and state.</summary>
        public string RegistryKeyPath
        {
            get { return @"Software\VB and VBA Program Settings\" + m_sName; }
        }

        /// <summary>Starts the program (a new one, or again under the name of an earlier run) and waits for its screens.</summary>
        public static TestScoreboard Start(string Name = null, Action<TestScoreboard> BeforeLaunch = null)
        {
            TestScoreboard Result = new TestScoreboard(Name ?? "WSS Tests " + Guid.NewGuid().ToString("N"));
            BeforeLaunch?.Invoke(Result);
            Result.Launch();
            // Application.StartupPath is the test runner's folder: the sounds shipped beside the
            // program are taken from the program's own folder (Mono ends the process on a missing one).
            foreach (GALRARIX.OptionsModular.SoundOption Sound in new[] { Result.Options.SoundBuzzer, Result.Options.SoundEndOfPeriod, Result.Options.SoundEndOfTimeout })
                Sound.Value = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(typeof(TestScoreboard).Assembly.Location), System.IO.Path.GetFileName(Sound.Value));
            Pump.Until(() => Result.Screens.Count() >= 2);
            return Result;
        }

        public IEnumerable<BaseScoreboardForm> Screens
        {
            get { return Application.OpenForms.OfType<BaseScoreboardForm>().Where(Screen => Screen.Scoreboard == this && !Screen.IsDisposed).ToArray(); }
        }

        public T Screen<T>() where T : BaseScoreboardForm
        {
            return Screens.OfType<T>().First();
        }

        /// <summary>Closes the scoreboard as the program does; KeepRegistry leaves its key for a restart.</summary>
        public void Close(bool KeepRegistry)
        {
            DoCloseScoreboardProcess();
            Pump.For(100);
            if (!KeepRegistry)
                Registry.CurrentUser.DeleteSubKeyTree(RegistryKeyPath, false);
        }

        public void Dispose()
        {
            if (Screens.Any())
                Close(false);
            Registry.CurrentUser.DeleteSubKeyTree(RegistryKeyPath, false);
            Dialogs.Dispose();
        }
    }

    internal static class Pump
    {
        /// <summary>Runs the message loop until Condition holds (fails after TimeoutMilliseconds).</summary>
        public static void Until(Func<bool> Condition, int TimeoutMilliseconds = 10000)
        {
            DateTime Until = DateTime.Now.AddMilliseconds(TimeoutMilliseconds);
            while (!Condition())
            {
                if (DateTime.Now > Until)
                    throw new TimeoutException("The program did not get there in time.");
                Application.DoEvents();
                Thread.Sleep(10);
            }
        }

        public static void For(int Milliseconds)
        {
            DateTime Until = DateTime.Now.AddMilliseconds(Milliseconds);
            while (DateTime.Now < Until)
            {
                Application.DoEvents();
                Thread.Sleep(10);
            }
        }
    }

    /// <summary>
    /// Answers the windows the program opens over its screens as a user would: a message box gets
    /// the next of Answers (a button's text; with none queued, "No" or "OK"), any other window
    /// offering "Continue" gets Continue. Seen lists each answered window's text.
    /// </summary>
    internal sealed class DialogAnswerer : IDisposable
    {
        private readonly System.Windows.Forms.Timer m_oTimer = new System.Windows.Forms.Timer { Interval = 50 };
        public readonly Queue<string> Answers = new Queue<string>();
        public readonly List<string> Seen = new List<string>();
        private readonly HashSet<Form> m_oAnswered = new HashSet<Form>();

        public DialogAnswerer()
        {
            m_oTimer.Tick += (sender, e) => AnswerOpenWindows();
            m_oTimer.Start();
        }

        private void AnswerOpenWindows()
        {
            foreach (Form Window in Application.OpenForms.Cast<Form>().ToArray())
            {
                if (Window is BaseScoreboardForm || !Window.Visible || Window.IsDisposed || m_oAnswered.Contains(Window))
                    continue;
                List<Button> Buttons = AllControls(Window).OfType<Button>().Where(Button => Button.Visible && Button.Enabled).ToList();
                bool IsMessageBox = Window.GetType().Name.Contains("MessageBox");
                string Wanted = IsMessageBox ? (Answers.Count > 0 ? Answers.Peek() : Buttons.Any(Button => Clean(Button.Text) == "No") ? "No" : "OK") : "Continue";
                Button Choice = Buttons.FirstOrDefault(Button => Clean(Button.Text) == Wanted);
                if (Choice == null)
                    continue;
                if (IsMessageBox && Answers.Count > 0)
                    Answers.Dequeue();
                Seen.Add(Window.Text + ": " + Describe(Window) + " -> " + Wanted);
                // The click runs after this tick returns: a window it opens runs its own loop, in
                // which this timer must keep ticking.
                m_oAnswered.Add(Window);
                Window.BeginInvoke((Action)Choice.PerformClick);
            }
        }

        /// <summary>The texts a window shows: its labels and lists, or a message box's message.</summary>
        private static string Describe(Form Window)
        {
            System.Reflection.FieldInfo Message = Window.GetType().GetField("msgbox_text", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance);
            if (Message != null)
                return (string)Message.GetValue(Window);
            return string.Join(" ", AllControls(Window).Where(Control => !(Control is Button)).Select(Control =>
                Control is ListBox ? string.Join(" ", ((ListBox)Control).Items.Cast<object>()) : Control.Text));
        }

        private static string Clean(string Text)
        {
            return Text.Replace("&", "");
        }

        /// <summary>Every control inside Parent, at any depth.</summary>
        internal static IEnumerable<Control> AllControls(Control Parent)
        {
            foreach (Control Child in Parent.Controls)
            {
                yield return Child;
                foreach (Control Grandchild in AllControls(Child))
                    yield return Grandchild;
            }
        }

        public void Dispose()
        {
            m_oTimer.Dispose();
        }
    }
}
