using System;
using System.Reflection;
using GALRARIX.OptionsModular;
using GALRARIX.OptionsModular.OptionStorageRegistry;
using GALRARIX.Scoreboard;
using Microsoft.Win32;

namespace GALRARIX.NetworkScoreboard
{
    /// <summary>
    /// A scoreboard whose screens come from a profile kept in the registry: each profile screen
    /// has a screen type, is enabled or not, and keeps its placement. The networked part (see the
    /// stand-in partial) runs Standalone.
    /// </summary>
    public abstract partial class BaseNetworkScoreboard : BaseScoreboard
    {
        public delegate void ProfileSavedEventHandler(BaseNetworkScoreboard sender);

        /// <summary>Raised after the profile is stored, also when a licence notice turns screens off.</summary>
        public event ProfileSavedEventHandler ProfileSaved;

        private readonly ProfileScreenTypeGroupList m_oProfileScreenTypeGroups;
        private ReplaceProfileScreenList m_oProfile;
        private bool m_ProfileOpen;

        /// <summary>
        /// The groups are asked for at once, so the program's own references to them (kept when
        /// it builds them) are set before any profile question.
        /// </summary>
        protected BaseNetworkScoreboard()
        {
            m_oProfileScreenTypeGroups = GetProfileScreenTypeGroups();
        }

        protected abstract RegistryKey ProfileRegistryParentKey { get; }

        protected abstract string ProfileRegistryKeyPath { get; }

        protected abstract ProfileScreenTypeGroupList GetProfileScreenTypeGroups();

        /// <summary>The screen type ids a new profile opens, one screen each.</summary>
        protected abstract string[] GetProfileScreenTypeGroupIdsForDefaultProfile();

        /// <summary>The options the scoreboard sends and receives.</summary>
        protected abstract IBaseOptionStructure ScoreboardOptions { get; }

        /// <summary>Called after options arrived from elsewhere, to apply them.</summary>
        protected abstract void ScoreboardOptionsReceived();

        internal ProfileScreenTypeGroupList ProfileScreenTypeGroups
        {
            get { return m_oProfileScreenTypeGroups; }
        }

        /// <summary>The live profile: loaded from the registry when first needed, the default one when none is stored.</summary>
        internal ReplaceProfileScreenList Profile
        {
            get { return m_oProfile ?? (m_oProfile = LoadProfile()); }
        }

        private ParentKeyKeyPath ProfileStorage
        {
            get { return new ParentKeyKeyPath(ProfileRegistryParentKey, ProfileRegistryKeyPath); }
        }

        internal ProfileScreenType FindScreenType(string Id)
        {
            foreach (ProfileScreenTypeGroup Group in ProfileScreenTypeGroups)
                foreach (ProfileScreenType TheType in Group.Types)
                    if (TheType.Id == Id) return TheType;
            return null;
        }

        /// <summary>A stored profile with no enabled screen (or none stored) gives the default profile.</summary>
        private ReplaceProfileScreenList LoadProfile()
        {
            ProfileOptions Stored = new ProfileOptions();
            ProfileStorage.LoadOptions(Stored);
            ReplaceProfileScreenList Result = new ReplaceProfileScreenList();
            foreach (ProfileScreenOption Screen in Stored.Screens)
                if (FindScreenType(Screen.ScreenTypeId.Value) != null) Result.Add(Screen.ToScreen());
            if (!Result.Exists(Screen => Screen.Enabled))
            {
                Result.Clear();
                foreach (string Id in GetProfileScreenTypeGroupIdsForDefaultProfile())
                    Result.Add(new ReplaceProfileScreen { ScreenTypeId = Id });
            }
            return Result;
        }

        /// <summary>Opens one form per enabled profile screen; from now on profile changes open and close forms.</summary>
        protected void OpenProfileScreens()
        {
            m_ProfileOpen = true;
            foreach (ReplaceProfileScreen Screen in Profile)
                OpenScreen(Screen);
        }

        /// <summary>Opens the screen's form if the profile is open (and the scoreboard not closing), the screen enabled and not open yet.</summary>
        internal void OpenScreen(ReplaceProfileScreen Screen)
        {
            ProfileScreenType TheType = FindScreenType(Screen.ScreenTypeId);
            if (!m_ProfileOpen || Closing || !Screen.Enabled || Screen.Form != null || TheType == null) return;
            BaseScoreboardForm Form = CreateScreen(TheType.ScreenType);
            Form.Scoreboard = this;
            bool Coordinates = Screen.FormStateMode == FormState.FormStateModeEnum.PositionUsingCoordinates;
            Form.ApplyState(Screen.CurrentBounds, !Coordinates && Screen.IsMaximized, !Coordinates && Screen.IsFullScreen);
            Form.FormClosed += (sender, e) => { if (Screen.Form == Form) Screen.Form = null; };
            Screen.Form = Form;
            Form.Show();
        }

        /// <summary>A constructor taking the scoreboard if the form has one, else the parameterless one.</summary>
        private BaseScoreboardForm CreateScreen(Type ScreenType)
        {
            foreach (ConstructorInfo Constructor in ScreenType.GetConstructors(BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic))
            {
                ParameterInfo[] Parameters = Constructor.GetParameters();
                if (Parameters.Length == 1 && Parameters[0].ParameterType.IsAssignableFrom(GetType()))
                    return (BaseScoreboardForm)Constructor.Invoke(new object[] { this });
            }
            return (BaseScoreboardForm)Activator.CreateInstance(ScreenType, true);
        }

        /// <summary>Stores the profile, with the current bounds and state of the open interactive screens.</summary>
        public void SaveProfile()
        {
            ProfileOptions Stored = new ProfileOptions();
            foreach (ReplaceProfileScreen Screen in CopyProfile())
                Stored.Screens.Add(ProfileScreenOption.FromScreen(Screen));
            ProfileStorage.SaveOptions(Stored);
            ProfileSaved?.Invoke(this);
        }

        /// <summary>A copy of the profile with its current state, as a restore point.</summary>
        internal ReplaceProfileScreenList CopyProfile()
        {
            ReplaceProfileScreenList Result = new ReplaceProfileScreenList();
            foreach (ReplaceProfileScreen Screen in Profile)
            {
                Screen.UpdateFromForm();
                Result.Add(Screen.Clone());
            }
            return Result;
        }

        /// <summary>Closes the current screens and opens those of a copy of NewProfileScreens.</summary>
        internal void ApplyProfile(ReplaceProfileScreenList NewProfileScreens)
        {
            foreach (ReplaceProfileScreen Screen in Profile)
                Screen.CloseForm();
            m_oProfile = new ReplaceProfileScreenList();
            foreach (ReplaceProfileScreen Screen in NewProfileScreens)
                m_oProfile.Add(Screen.Clone());
            foreach (ReplaceProfileScreen Screen in m_oProfile)
                OpenScreen(Screen);
        }

        /// <summary>Replaces the whole profile: the current screens close, the new enabled ones open, and it is saved.</summary>
        public void ReplaceCurrentProfile(ReplaceProfileScreenList NewProfileScreens)
        {
            ApplyProfile(NewProfileScreens);
            SaveProfile();
        }

        /// <summary>True when the profile has an enabled screen of the group.</summary>
        public bool IsProfileScreenTypeGroupEnabled(ProfileScreenTypeGroup Group)
        {
            return Profile.Exists(Screen => Screen.Enabled && Group.HasScreenType(Screen.ScreenTypeId));
        }

        /// <summary>
        /// Disables (and closes) every screen of the group. When no enabled screen is left, a
        /// screen of the replacement type is added and opened. Save stores the profile.
        /// </summary>
        public void DisableProfileScreenTypeGroup(ProfileScreenTypeGroup Group, string ReplacementScreenTypeId, bool Save)
        {
            foreach (ReplaceProfileScreen Screen in Profile)
            {
                if (!Group.HasScreenType(Screen.ScreenTypeId)) continue;
                Screen.Enabled = false;
                Screen.CloseForm();
            }
            if (!Profile.Exists(Screen => Screen.Enabled))
            {
                ReplaceProfileScreen Replacement = new ReplaceProfileScreen { ScreenTypeId = ReplacementScreenTypeId };
                Profile.Add(Replacement);
                OpenScreen(Replacement);
            }
            if (Save) SaveProfile();
        }

        /// <summary>True when an enabled screen is placed using coordinates.</summary>
        public bool IsPositionScreensUsingCoordinatesEnabled()
        {
            return Profile.Exists(Screen => Screen.Enabled && Screen.FormStateMode == FormState.FormStateModeEnum.PositionUsingCoordinates);
        }

        /// <summary>Every screen placed using coordinates becomes interactive, where it is. Save stores the profile.</summary>
        public void DisablePositionScreensUsingCoordinates(bool Save)
        {
            foreach (ReplaceProfileScreen Screen in Profile)
                Screen.FormStateMode = FormState.FormStateModeEnum.Interactive;
            if (Save) SaveProfile();
        }

        /// <summary>Stores the profile with the screens' last state before they close.</summary>
        protected override void CloseScoreboard()
        {
            SaveProfile();
            base.CloseScoreboard();
        }
    }
}
