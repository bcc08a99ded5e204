/*
 * Keeps a CheckedListBox in step with the scoreboard's live Profile, item for item and in the same
 * order, so a list index is also a profile index. Every edit goes straight to the live profile and
 * its forms: ticks open or close a screen, Add and Remove change the profile, and the size and
 * position window moves the screen's own form while it is open. Changes to enabled state first
 * pass CanChangeEnabled; each change then sets m_Changed and raises ProfileScreenChanged.
 * RestoreState hands the saved copy back to ApplyProfile.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using GALRARIX.Scoreboard;

namespace GALRARIX.NetworkScoreboard
{
    /// <summary>
    /// Edits the scoreboard's live screen profile: lists its screens (ticked ones are enabled and
    /// open), adds a screen of a chosen type, removes one, and places one in a size and position
    /// step where the user moves the screen's own window or enters its coordinates. The profile
    /// as it was when Scoreboard was set, or at UseCurrentStateForRestore, comes back with
    /// RestoreState.
    /// </summary>
    public class ProfileScreenSelector : UserControl
    {
        public delegate void SizePositionWizardVisibleChangedEventHandler(ProfileScreenSelector sender, bool IsVisible);
        /// <summary>
        /// NewEnabled is the group's state after the change; Cancel is passed by reference so a
        /// handler can refuse it.
        /// </summary>
        public delegate void ProfileScreenTypeGroupEnabledChangingEventHandler(ProfileScreenSelector sender, ProfileScreenTypeGroup ProfileScreenTypeGroup, bool NewEnabled, ref bool Cancel);
        public delegate void ProfileScreenChangedEventHandler(ProfileScreenSelector sender, ProfileScreenChangedEventArgs e);
        public delegate void PositionUsingCoordinatesSelectingEventHandler(ProfileScreenSelector sender, PositionUsingCoordinatesSelectingEventArgs e);

        /// <summary>Raised when the size and position step opens (true) and closes (false).</summary>
        public event SizePositionWizardVisibleChangedEventHandler SizePositionWizardVisibleChanged;
        /// <summary>Raised before a change makes a group have an enabled screen or none; Cancel refuses the change.</summary>
        public event ProfileScreenTypeGroupEnabledChangingEventHandler ProfileScreenTypeGroupEnabledChanging;
        /// <summary>
        /// Raised after a screen is added, removed, ticked or unticked, or placed in the size and
        /// position window.
        /// </summary>
        public event ProfileScreenChangedEventHandler ProfileScreenChanged;
        /// <summary>Raised when the user chooses to position a screen using coordinates; Cancel refuses it.</summary>
        public event PositionUsingCoordinatesSelectingEventHandler PositionUsingCoordinatesSelecting;

        public enum ProfileScreenChangeTypeEnum
        {
            Add,
            Edit,
            Remove
        }

        public class ProfileScreenChangedEventArgs : EventArgs
        {
            private readonly ProfileScreenChangeTypeEnum m_lChangeType;

            public ProfileScreenChangedEventArgs(ProfileScreenChangeTypeEnum ChangeType)
            {
                m_lChangeType = ChangeType;
            }

            public ProfileScreenChangeTypeEnum ChangeType
            {
                get { return m_lChangeType; }
            }
        }

        /// <summary>
        /// A handler that sets Cancel makes the window switch back to Interactive.
        /// </summary>
        public class PositionUsingCoordinatesSelectingEventArgs : CancelEventArgs
        {
        }

        /// <summary>
        /// Items are added in profile order by RefreshList, which SelectedScreen and List_ItemCheck
        /// rely on when they index Profile by list index.
        /// </summary>
        private readonly CheckedListBox m_oList = new CheckedListBox { Bounds = new Rectangle(0, 20, 300, 120), IntegralHeight = false };
        private readonly Button m_oAdd = new Button { Text = "Add...", Bounds = new Rectangle(306, 20, 90, 25) };
        private readonly Button m_oEdit = new Button { Text = "Position...", Bounds = new Rectangle(306, 50, 90, 25) };
        private readonly Button m_oRemove = new Button { Text = "Remove", Bounds = new Rectangle(306, 80, 90, 25) };
        private readonly ContextMenuStrip m_oAddMenu = new ContextMenuStrip();
        private BaseNetworkScoreboard m_oScoreboard;
        /// <summary>
        /// A copy from CopyProfile, so later edits to the live screens leave it unchanged.
        /// </summary>
        private ReplaceProfileScreenList m_oRestoreState;
        /// <summary>
        /// Set by every edit made here; RestoreState does nothing while it is false.
        /// </summary>
        private bool m_Changed;
        /// <summary>
        /// Adding ticked items raises ItemCheck; this flag stops List_ItemCheck from treating the
        /// load as user ticks.
        /// </summary>
        private bool m_Loading;
        /// <summary>
        /// Non-null while the size and position window is open; UpdateButtons disables Add,
        /// Position and Remove then.
        /// </summary>
        private Form m_oWizard;

        public ProfileScreenSelector()
        {
            AutoSize = true;
            Label Caption = new Label { Text = "Screens (ticked screens are open):", AutoSize = true, Location = new Point(0, 2) };
            m_oList.ItemCheck += List_ItemCheck;
            m_oList.SelectedIndexChanged += (sender, e) => UpdateButtons();
            // Opens the type menu just below the Add button.
            m_oAdd.Click += (sender, e) => m_oAddMenu.Show(m_oAdd, new Point(0, m_oAdd.Height));
            m_oEdit.Click += (sender, e) => EditScreen(SelectedScreen);
            m_oRemove.Click += (sender, e) => RemoveScreen(SelectedScreen);
            Controls.AddRange(new Control[] { Caption, m_oList, m_oAdd, m_oEdit, m_oRemove });
            UpdateButtons();
        }

        /// <summary>The scoreboard whose profile is edited; its profile at this point is the restore point.</summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public BaseNetworkScoreboard Scoreboard
        {
            get { return m_oScoreboard; }
            set
            {
                // Unhooks the previous scoreboard so its saves no longer refresh this list.
                if (m_oScoreboard != null) m_oScoreboard.ProfileSaved -= Scoreboard_ProfileSaved;
                m_oScoreboard = value;
                m_oAddMenu.Items.Clear();
                if (value != null)
                {
                    value.ProfileSaved += Scoreboard_ProfileSaved;
                    // The foreach variable is fresh for each pass, so each menu item's handler
                    // adds its own type.
                    foreach (ProfileScreenTypeGroup Group in value.ProfileScreenTypeGroups)
                        foreach (ProfileScreenType TheType in Group.Types)
                            m_oAddMenu.Items.Add(new ToolStripMenuItem(Group.Name + ": " + TheType.Name, null, (sender, e) => AddScreen(TheType)) { ToolTipText = Group.Description });
                }
                // A new scoreboard resets the restore point and clears m_Changed, so RestoreState
                // cannot go back past this moment.
                UseCurrentStateForRestore();
                RefreshList(null);
            }
        }

        /// <summary>The current profile becomes the one RestoreState goes back to.</summary>
        public void UseCurrentStateForRestore()
        {
            if (m_oScoreboard == null) return;
            // CopyProfile first takes each screen's state from its form, so the restore point
            // holds the windows where they are now.
            m_oRestoreState = m_oScoreboard.CopyProfile();
            m_Changed = false;
        }

        /// <summary>Goes back to the restore point if the profile was changed here since.</summary>
        public void RestoreState()
        {
            if (m_oScoreboard == null || !m_Changed) return;
            // ApplyProfile closes all current forms and opens clones of the restore point's
            // enabled screens, leaving m_oRestoreState itself untouched for a later restore.
            m_oScoreboard.ApplyProfile(m_oRestoreState);
            m_Changed = false;
            RefreshList(null);
        }

        /// <summary>A change the scoreboard made itself, such as a licence notice turning screens off, shows at once.</summary>
        private void Scoreboard_ProfileSaved(BaseNetworkScoreboard sender)
        {
            // Passing null clears the selection.
            RefreshList(null);
        }

        private ReplaceProfileScreen SelectedScreen
        {
            // Valid only because list items and profile screens share indexes.
            get { return m_oScoreboard == null || m_oList.SelectedIndex < 0 ? null : m_oScoreboard.Profile[m_oList.SelectedIndex]; }
        }

        private string GetScreenText(ReplaceProfileScreen Screen)
        {
            ProfileScreenType TheType = m_oScoreboard.FindScreenType(Screen.ScreenTypeId);
            // A type id no group knows is shown as the bare id. Example: a screen at 10, 20 sized
            // 640 by 480 in coordinates mode ends in " (at 10, 20, 640 x 480)".
            string Result = TheType == null ? Screen.ScreenTypeId : TheType.Group.Name + ": " + TheType.Name;
            Rectangle At = Screen.CurrentBounds;
            if (Screen.FormStateMode == FormState.FormStateModeEnum.PositionUsingCoordinates)
                Result += string.Format(" (at {0}, {1}, {2} x {3})", At.Left, At.Top, At.Width, At.Height);
            return Result;
        }

        private void RefreshList(ReplaceProfileScreen Selected)
        {
            m_Loading = true;
            m_oList.Items.Clear();
            if (m_oScoreboard != null)
            {
                foreach (ReplaceProfileScreen Screen in m_oScoreboard.Profile)
                    m_oList.Items.Add(GetScreenText(Screen), Screen.Enabled);
                // IndexOf gives -1 for a screen no longer in the profile, which leaves nothing
                // selected.
                m_oList.SelectedIndex = Selected == null ? -1 : m_oScoreboard.Profile.IndexOf(Selected);
            }
            // Mono draws ticked items added after a Clear as unticked until the list is painted again.
            m_oList.Invalidate();
            m_Loading = false;
            UpdateButtons();
        }

        private void UpdateButtons()
        {
            ReplaceProfileScreen Screen = SelectedScreen;
            m_oAdd.Enabled = m_oScoreboard != null && m_oWizard == null;
            // Positioning needs an open form, since the window moves that form; an unticked screen
            // cannot be positioned.
            m_oEdit.Enabled = Screen != null && Screen.Form != null && m_oWizard == null;
            m_oRemove.Enabled = Screen != null && m_oWizard == null;
        }

        private void ProfileChanged(ReplaceProfileScreen Selected, ProfileScreenChangeTypeEnum ChangeType)
        {
            m_Changed = true;
            RefreshList(Selected);
            ProfileScreenChanged?.Invoke(this, new ProfileScreenChangedEventArgs(ChangeType));
        }

        /// <summary>
        /// False when the change would leave no enabled screen, or when it would enable or disable
        /// the screen's group and a ProfileScreenTypeGroupEnabledChanging handler cancels.
        /// </summary>
        private bool CanChangeEnabled(ReplaceProfileScreen Screen, bool NewEnabled)
        {
            ReplaceProfileScreenList Profile = m_oScoreboard.Profile;
            // Example: with screen A the only enabled one, unticking or removing A finds no other
            // enabled screen and is refused.
            if (!NewEnabled && !Profile.Exists(Other => Other != Screen && Other.Enabled))
            {
                MessageBox.Show(this, "At least one screen must stay enabled.", m_oScoreboard.ProgramName, MessageBoxButtons.OK, MessageBoxIcon.Information);
                return false;
            }
            ProfileScreenTypeGroup Group = m_oScoreboard.FindScreenType(Screen.ScreenTypeId).Group;
            // The event fires only when the group's enabled state would flip. Example: group G has
            // enabled screens X and Y; disabling X leaves Y, so the after state true matches the
            // current true and no event is raised; disabling Y next gives false against true, and
            // the handler is asked.
            bool GroupEnabledAfter = NewEnabled || Profile.Exists(Other => Other != Screen && Other.Enabled && Group.HasScreenType(Other.ScreenTypeId));
            if (GroupEnabledAfter == m_oScoreboard.IsProfileScreenTypeGroupEnabled(Group)) return true;
            bool Cancel = false;
            ProfileScreenTypeGroupEnabledChanging?.Invoke(this, Group, GroupEnabledAfter, ref Cancel);
            return !Cancel;
        }

        internal void AddScreen(ProfileScreenType TheType)
        {
            // The screen is not in the profile yet, so the check sees only the existing screens;
            // adding raises the group event only when the group has no enabled screen now.
            ReplaceProfileScreen Screen = new ReplaceProfileScreen { ScreenTypeId = TheType.Id };
            if (!CanChangeEnabled(Screen, true)) return;
            m_oScoreboard.Profile.Add(Screen);
            // OpenScreen adds the form only if the profile is open and the screen enabled.
            m_oScoreboard.OpenScreen(Screen);
            ProfileChanged(Screen, ProfileScreenChangeTypeEnum.Add);
        }

        private void RemoveScreen(ReplaceProfileScreen Screen)
        {
            // A disabled screen is removed without checks, since removing it changes no enabled
            // state.
            if (Screen.Enabled && !CanChangeEnabled(Screen, false)) return;
            Screen.CloseForm();
            m_oScoreboard.Profile.Remove(Screen);
            // Nothing is selected after a removal.
            ProfileChanged(null, ProfileScreenChangeTypeEnum.Remove);
        }

        private void List_ItemCheck(object sender, ItemCheckEventArgs e)
        {
            if (m_Loading) return;
            // ItemCheck fires before the tick changes, so putting e.NewValue back to
            // e.CurrentValue keeps the old tick when the change is refused.
            ReplaceProfileScreen Screen = m_oScoreboard.Profile[e.Index];
            bool NewEnabled = e.NewValue == CheckState.Checked;
            if (!CanChangeEnabled(Screen, NewEnabled))
            {
                e.NewValue = e.CurrentValue;
                return;
            }
            Screen.Enabled = NewEnabled;
            if (NewEnabled)
                m_oScoreboard.OpenScreen(Screen);
            else
                Screen.CloseForm();
            m_Changed = true;
            // The list's own tick already shows the change, so only the buttons are refreshed;
            // Position depends on the form just opened or closed.
            UpdateButtons();
            ProfileScreenChanged?.Invoke(this, new ProfileScreenChangedEventArgs(ProfileScreenChangeTypeEnum.Edit));
        }

        /// <summary>
        /// The size and position step: a small window over the screens where the user either moves
        /// and sizes the screen's window, or enters coordinates that place it at once.
        /// </summary>
        private void EditScreen(ReplaceProfileScreen Screen)
        {
            BaseScoreboardForm Form = Screen.Form;
            // True while ShowBounds writes the four boxes, so their ValueChanged handlers do not
            // move the form from half-written values, such as a new Left with an old Top.
            bool Setting = false;
            m_oWizard = new Form { Text = "Size and position", FormBorderStyle = FormBorderStyle.FixedToolWindow, TopMost = true, ShowInTaskbar = false, StartPosition = FormStartPosition.CenterScreen, ClientSize = new Size(300, 200) };
            Label Caption = new Label { Text = "Place the screen \"" + GetScreenText(Screen) + "\":", Bounds = new Rectangle(8, 8, 284, 30) };
            RadioButton Interactive = new RadioButton { Text = "Move and size the screen's window yourself", Bounds = new Rectangle(8, 40, 284, 20) };
            RadioButton Coordinates = new RadioButton { Text = "Position using coordinates:", Bounds = new Rectangle(8, 62, 284, 20) };
            string[] Names = { "Left", "Top", "Width", "Height" };
            NumericUpDown[] Numbers = new NumericUpDown[4];
            for (int i = 0; i < 4; i++)
            {
                m_oWizard.Controls.Add(new Label { Text = Names[i] + ":", Bounds = new Rectangle(24 + (i % 2) * 136, 88 + (i / 2) * 28, 50, 20) });
                // Left and Top may be negative for windows left of or above the primary screen;
                // Width and Height stay at least 1.
                Numbers[i] = new NumericUpDown { Minimum = i < 2 ? -100000 : 1, Maximum = 100000, Bounds = new Rectangle(76 + (i % 2) * 136, 86 + (i / 2) * 28, 70, 20) };
            }
            Func<Rectangle> Entered = () => new Rectangle((int)Numbers[0].Value, (int)Numbers[1].Value, (int)Numbers[2].Value, (int)Numbers[3].Value);
            Action ShowBounds = () =>
            {
                Setting = true;
                Rectangle At = Form.NormalBounds;
                int[] Values = { At.Left, At.Top, At.Width, At.Height };
                for (int i = 0; i < 4; i++)
                    Numbers[i].Value = Math.Max(Numbers[i].Minimum, Math.Min(Numbers[i].Maximum, Values[i]));
                Setting = false;
            };
            Action Place = () =>
            {
                foreach (NumericUpDown Number in Numbers) Number.Enabled = Coordinates.Checked;
                // Places the form at once in its normal state, not maximized or full screen.
                if (Coordinates.Checked && !Setting) Form.ApplyState(Entered(), false, false);
            };
            ShowBounds();
            // Set before the handlers below are attached, so the starting mode raises no selecting
            // event.
            Coordinates.Checked = Screen.FormStateMode == FormState.FormStateModeEnum.PositionUsingCoordinates;
            Interactive.Checked = !Coordinates.Checked;
            Place();
            Coordinates.CheckedChanged += (sender, e) =>
            {
                PositionUsingCoordinatesSelectingEventArgs Args = new PositionUsingCoordinatesSelectingEventArgs();
                // Only switching to coordinates is asked about. On Cancel, ticking Interactive
                // unticks Coordinates and runs this handler again with Checked false, which
                // disables the boxes.
                if (Coordinates.Checked) PositionUsingCoordinatesSelecting?.Invoke(this, Args);
                if (Args.Cancel)
                {
                    Interactive.Checked = true;
                    return;
                }
                // Loads the window's current normal bounds so coordinates start where the window
                // is, and Place applies those same values.
                ShowBounds();
                Place();
            };
            // Each typed or stepped value moves the window straight away.
            foreach (NumericUpDown Number in Numbers) Number.ValueChanged += (sender, e) => Place();
            Button Done = new Button { Text = "Done", Bounds = new Rectangle(207, 164, 85, 28) };
            Done.Click += (sender, e) => m_oWizard.Close();
            m_oWizard.Controls.AddRange(new Control[] { Caption, Interactive, Coordinates, Done });
            m_oWizard.Controls.AddRange(Numbers);
            m_oWizard.AcceptButton = Done;
            m_oWizard.FormClosed += (sender, e) =>
            {
                // Cleared first so the UpdateButtons reached through ProfileChanged enables the
                // buttons again.
                m_oWizard = null;
                if (IsDisposed) return;
                // If the screen's window closed while this window was open, its placement is left
                // as it was.
                if (Screen.Form != null)
                {
                    Screen.FormStateMode = Coordinates.Checked ? FormState.FormStateModeEnum.PositionUsingCoordinates : FormState.FormStateModeEnum.Interactive;
                    if (Coordinates.Checked)
                    {
                        Screen.CurrentBounds = Entered();
                        Screen.IsMaximized = false;
                        Screen.IsFullScreen = false;
                    }
                    Screen.UpdateFromForm();
                }
                SizePositionWizardVisibleChanged?.Invoke(this, false);
                // Marks the change, rebuilds the list with this screen still selected and raises
                // the Edit event.
                ProfileChanged(Screen, ProfileScreenChangeTypeEnum.Edit);
            };
            SizePositionWizardVisibleChanged?.Invoke(this, true);
            UpdateButtons();
            // Brings the screen's window forward so the user sees which one is placed; the tool
            // window is TopMost and stays above it.
            Form.Activate();
            m_oWizard.Show();
        }

        protected override void Dispose(bool disposing)
        {
            // Closing the open window runs its FormClosed handler; unhooking ProfileSaved stops
            // the scoreboard from calling this control after it is gone.
            if (disposing && m_oWizard != null) m_oWizard.Close();
            if (disposing && m_oScoreboard != null) m_oScoreboard.ProfileSaved -= Scoreboard_ProfileSaved;
            base.Dispose(disposing);
        }
    }
}
