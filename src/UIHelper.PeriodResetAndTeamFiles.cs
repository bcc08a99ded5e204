using System;
using System.IO;
using System.Windows.Forms;
using GALRARIX.OptionsModular;
using Microsoft.VisualBasic;
using Newtonsoft.Json;

namespace Wrestling_Scoreboard_Standard
{
	internal static partial class UIHelper
	{
		private const string TEAM_FILE_FILTER = "Team files (*.team)|*.team";

		/// <summary>A team as exported: its name and the logo picture's file name and content.</summary>
		private class TeamFile
		{
			public string Name;
			public string LogoFileName;
			public byte[] Logo;
		}

		/// <summary>
		/// Resets the period time, asking first when the options say so. Nothing is asked while
		/// the period clock is not the main clock, since the reset would do nothing then.
		/// </summary>
		public static void PeriodTimeResetWithConfirmation(WrestlingScoreboardStandard TheScoreboard)
		{
			if (!TheScoreboard.CanResetMainClock.Data)
			{
				return;
			}

			if (TheScoreboard.Options.ConfirmPeriodTimeReset.Value && !AskYesNo(TheScoreboard, "Reset the period time?"))
			{
				return;
			}

			TheScoreboard.PeriodTimeReset();
		}

		/// <summary>
		/// After the period changed: resets the period time to the new period, ending any timeout
		/// and time of day first, asking first when the options say so.
		/// </summary>
		public static void PeriodTimeResetForceWithPrompt(WrestlingScoreboardStandard TheScoreboard)
		{
			if (TheScoreboard.Options.ConfirmPeriodTimeReset.Value && !AskYesNo(TheScoreboard, "The period changed. Reset the period time?"))
			{
				return;
			}

			TheScoreboard.PeriodTimeResetForce();
		}

		private static bool AskYesNo(WrestlingScoreboardStandard TheScoreboard, string Question)
		{
			return Interaction.MsgBox(Question, MsgBoxStyle.YesNo | MsgBoxStyle.Question, TheScoreboard.ProgramName) == MsgBoxResult.Yes;
		}

		/// <summary>
		/// Saves the team's name and logo to a file the user picks. The folder chosen is offered
		/// again next time.
		/// </summary>
		public static void ExportTeam(TeamOptions TheTeam, WrestlingScoreboardStandard TheScoreboard)
		{
			using (SaveFileDialog Dialog = new SaveFileDialog { Filter = TEAM_FILE_FILTER, InitialDirectory = GetTeamExportImportPath(), FileName = TheTeam.Name.Value })
			{
				if (Dialog.ShowDialog() != DialogResult.OK)
				{
					return;
				}

				try
				{
					TeamFile Team = new TeamFile { Name = TheTeam.Name.Value };
					if (File.Exists(TheTeam.Logo.Value))
					{
						Team.LogoFileName = Path.GetFileName(TheTeam.Logo.Value);
						Team.Logo = File.ReadAllBytes(TheTeam.Logo.Value);
					}

					File.WriteAllText(Dialog.FileName, JsonConvert.SerializeObject(Team));
					m_sTeamExportImportPath = Path.GetDirectoryName(Dialog.FileName);
				}
				catch (Exception ex) when (ex is IOException || ex is UnauthorizedAccessException)
				{
					Interaction.MsgBox("The team could not be exported: " + ex.Message, MsgBoxStyle.Exclamation, TheScoreboard.ProgramName);
				}
			}
		}

		/// <summary>
		/// Loads a team file the user picks into TheTeam. Its logo is copied into the program's
		/// data folder and listed as an imported file, so it is deleted once no option uses it.
		/// </summary>
		public static void ImportTeam(TeamOptions TheTeam, WrestlingScoreboardStandard TheScoreboard, ImportTeamCompleteDelegate ImportTeamComplete)
		{
			using (OpenFileDialog Dialog = new OpenFileDialog { Filter = TEAM_FILE_FILTER, InitialDirectory = GetTeamExportImportPath() })
			{
				if (Dialog.ShowDialog() != DialogResult.OK)
				{
					return;
				}

				try
				{
					TeamFile Team = JsonConvert.DeserializeObject<TeamFile>(File.ReadAllText(Dialog.FileName)) ?? new TeamFile();
					string LogoPath = "";
					if (Team.Logo != null)
					{
						Directory.CreateDirectory(TheScoreboard.ProgramDataFolder);
						LogoPath = Path.Combine(TheScoreboard.ProgramDataFolder, Guid.NewGuid().ToString("N") + Path.GetExtension(Team.LogoFileName));
						File.WriteAllBytes(LogoPath, Team.Logo);
						TheScoreboard.InteractiveOptions.ImportedFiles.Add(new StringOption(LogoPath));
						TheScoreboard.InteractiveOptionsSave();
					}

					TheTeam.Name.Value = Team.Name ?? "";
					TheTeam.Logo.Value = LogoPath;
					m_sTeamExportImportPath = Path.GetDirectoryName(Dialog.FileName);
				}
				catch (Exception ex) when (ex is IOException || ex is UnauthorizedAccessException || ex is JsonException)
				{
					Interaction.MsgBox("The team could not be imported: " + ex.Message, MsgBoxStyle.Exclamation, TheScoreboard.ProgramName);
					return;
				}
			}

			ImportTeamComplete?.Invoke();
		}
	}
}
