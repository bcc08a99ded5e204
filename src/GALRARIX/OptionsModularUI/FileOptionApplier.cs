/*
 * Pushes a FileOption's path to a callback once when built and again on each ValueChanged of the
 * option, until Dispose unhooks it. The picture-box constructor only builds a callback with
 * CreateApplyCallbackForPictureBox and hands it to the general constructor. FileOptionApplierList
 * gathers the appliers of a screen and disposes them together.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using GALRARIX.OptionsModular;

namespace GALRARIX.OptionsModularUI
{
    /// <summary>
    /// Applies a file option's path to a target (a picture box, or any callback) when built and
    /// again on every change of the option, until disposed.
    /// </summary>
    public class FileOptionApplier : IDisposable
    {
        /// <summary>
        /// Names the PictureBox property that receives the path; ImageLocation is its only member.
        /// </summary>
        public enum PictureBoxPropertyEnum
        {
            ImageLocation
        }

        /// <summary>
        /// Receives the applier and the option's current value, which may be null or empty.
        /// </summary>
        public delegate void ApplyDelegate(FileOptionApplier sender, string TheUseFilePath);

        private FileOption m_oOption;
        private ApplyDelegate m_oCallback;

        public FileOptionApplier(FileOption TheOption, PictureBox ThePictureBox, PictureBoxPropertyEnum TheProperty)
            : this(TheOption, CreateApplyCallbackForPictureBox(ThePictureBox, TheProperty))
        {
        }

        public FileOptionApplier(FileOption TheOption, ApplyDelegate Callback)
        {
            m_oOption = TheOption;
            m_oCallback = Callback;
            // The handler is hooked before the first Apply, so the target gets the current path at
            // once and every later change after it.
            m_oOption.ValueChanged += m_oOption_ValueChanged;
            Apply();
        }

        /// <summary>An empty or null path clears the picture.</summary>
        public static ApplyDelegate CreateApplyCallbackForPictureBox(PictureBox ThePictureBox, PictureBoxPropertyEnum TheProperty)
        {
            return delegate (FileOptionApplier sender, string TheUseFilePath)
            {
                if (string.IsNullOrEmpty(TheUseFilePath))
                {
                    // Both the location and the image are cleared, so an empty path leaves no
                    // picture shown.
                    ThePictureBox.ImageLocation = null;
                    ThePictureBox.Image = null;
                }
                else
                {
                    ThePictureBox.ImageLocation = TheUseFilePath;
                }
            };
        }

        private void m_oOption_ValueChanged(BaseOptionValue<string> sender, string NewValue)
        {
            Apply();
        }

        private void Apply()
        {
            // A null callback makes every Apply do nothing.
            if (m_oCallback != null) m_oCallback(this, m_oOption.Value);
        }

        public void Dispose()
        {
            // A null option marks the applier as already disposed, so a second Dispose returns
            // here.
            if (m_oOption == null) return;
            m_oOption.ValueChanged -= m_oOption_ValueChanged;
            m_oOption = null;
        }
    }

    /// <summary>The appliers of one screen; disposing the list disposes them all.</summary>
    public class FileOptionApplierList : IDisposable
    {
        private List<FileOptionApplier> m_oAppliers = new List<FileOptionApplier>();

        public void Add(FileOptionApplier TheApplier)
        {
            m_oAppliers.Add(TheApplier);
        }

        public void Dispose()
        {
            // The list is emptied after disposing, so a later Dispose of the list disposes nothing
            // again.
            foreach (FileOptionApplier TheApplier in m_oAppliers) TheApplier.Dispose();
            m_oAppliers.Clear();
        }
    }
}
