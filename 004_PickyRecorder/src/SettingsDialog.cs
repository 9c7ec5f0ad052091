/*
 * Settings form that edits two lists of event types with a single set of checkboxes. The combo box
 * picks which list the boxes show: index 0 ("Recording") maps to FilteredRecordEvents and index 1
 * ("Playing") maps to FilteredPlayEvents. Every check change rebuilds the selected list from the
 * boxes' captions. Save returns OK so the caller copies both lists back.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using MRP2.Script;

namespace PickyRecorder
{
    public partial class SettingsDialog : Form
    {
        public List<Events> FilteredRecordEvents = new List<Events>();
        public List<Events> FilteredPlayEvents = new List<Events>();        
        private const string InfoLabelString = "All of the above checked events will not be {Action}.";

        public SettingsDialog()
        {
            InitializeComponent();
        }

        private void SettingsDialog_Load(object sender, EventArgs e)
        {
            this.FilteredEventsType.SelectedIndex = 0;
            this.UpdateFilteredCheckboxes();
            // Handlers are attached only after the boxes are set from the lists, so this first
            // load does not rewrite either list.
            foreach (Control control in groupBox1.Controls)
            {
                if (control.GetType() == typeof(CheckBox))
                {
                    CheckBox cb = (CheckBox)control;
                    cb.CheckedChanged += new EventHandler(checkbox_CheckedChanged);
                }
            }
        }

        private void checkbox_CheckedChanged(object sender, EventArgs e)
        {
            if (FilteredEventsType.SelectedIndex == 0)
            {
                // The whole list is rebuilt from every box, so it reflects the full current state,
                // not just the box that changed.
                FilteredRecordEvents = this.FilteredEvents;
                return;
            }
            FilteredPlayEvents = this.FilteredEvents;
        }

        public List<Events> FilteredEvents
        {
            get
            {
                List<Events> filtered = new List<Events>();
                CheckBox cb;
                foreach (Control control in groupBox1.Controls)
                {
                    if (control.GetType() == typeof(CheckBox))
                    {
                        cb = (CheckBox)control;
                        // Each checked box's caption is converted to an event type, so captions
                        // must be names StringToEvent accepts. Controls whose type is not exactly
                        // CheckBox, such as label2, are skipped.
                        if (cb.Checked) filtered.Add(MRP2.Script.Convert.StringToEvent(cb.Text));
                    }
                }
                return filtered;
            }
        }

        private void FilteredEventsType_SelectedIndexChanged(object sender, EventArgs e)
        {
            this.UpdateFilteredCheckboxes();
        }

        private void UpdateFilteredCheckboxes()
        {
            List<Events> filtered;
            if (FilteredEventsType.SelectedIndex == 0)
            {
                // For example, index 0 gives "All of the above checked events will not be
                // recorded."
                InfoLabel.Text = InfoLabelString.Replace("{Action}", "recorded");
                filtered = FilteredRecordEvents;
            }
            else
            {
                InfoLabel.Text = InfoLabelString.Replace("{Action}", "played");
                filtered = FilteredPlayEvents;
            }
            CheckBox cb;
            foreach (Control control in groupBox1.Controls)
            {
                if (control.GetType() == typeof(CheckBox))
                {
                    cb = (CheckBox)control;
                    // After Load, each change here fires checkbox_CheckedChanged, which rewrites
                    // the newly selected list from the boxes. Once the loop ends, that list again
                    // holds the same event types.
                    cb.Checked = filtered.Contains(MRP2.Script.Convert.StringToEvent(cb.Text));
                }
            }
        }

        private void Save_Button_Click(object sender, EventArgs e)
        {
            // Setting OK is what makes the caller accept both lists. Closing the window any other
            // way leaves a Cancel result.
            DialogResult = DialogResult.OK;
            Close();
        }
    }

}
