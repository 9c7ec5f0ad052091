/*
 * Implements a host plugin that keeps chosen event types out of recording and playback. It holds
 * one list of Events for recording and one for playback. The per-event callbacks only test whether
 * an item's type is in the matching list. The settings dialog is the only place either list is
 * replaced, and both start empty, so nothing is filtered until the user saves choices.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using MRP2.Script;
using MRP2Plugin;

namespace PickyRecorder
{

    public class PickyRecorder : Plugin
    {
        /// <summary>
        /// Event types for which OnPlayEventProcess returns true. The settings dialog replaces
        /// these lists as a whole and never edits them in place.
        /// </summary>
        private List<Events> FilteredPlayEvents = new List<Events>();
        private List<Events> FilteredRecordEvents = new List<Events>();

        public override string Author
        {
            get { return "Lanvitro"; }
        }

        public override string Description
        {
            get { return "Filters out events from being recorded\\played"; }
        }

        public override bool HasSettings
        {
            get { return true; }
        }

        public override string Name
        {
            get { return "PickyRecorder"; }
        }

        /// <summary>
        /// Ignores index and returns true only when the item's EventType is in the play list, so an
        /// empty list gives false for every item.
        /// </summary>
        public override bool OnPlayEventProcess(int index, ref ScriptItem ev)
        {
            if (FilteredPlayEvents.Contains(ev.EventType))
                return true;
            return false;
        }

        public override void OnPluginClose()
        {
        }

        public override ToolStripMenuItem OnPluginCreateToolStripMenuItem()
        {
            ToolStripMenuItem plgMenu = new ToolStripMenuItem("Filter Events");
            // The menu item opens the same settings dialog as the host's settings command.
            plgMenu.Click += new EventHandler(PluginMenu_Click);
            return plgMenu;
        }

        private void PluginMenu_Click(object sender, EventArgs e)
        {
            this.OnPluginSettings();
        }

        public override void OnPluginLoad()
        {
        }

        public override void OnPluginSettings()
        {
            // The warning does not stop the dialog, so choices can still be edited and saved while
            // the plugin is disabled.
            if (Disabled)
                MessageBox.Show("PickyRecorder is not enabled! events will not be filtered out - to enable PickyRecorder open the Plugins Manager (Ctrl + M) > select 'PickyRecorder' > click on the 'Enable plugin' button.", "PickyRecorder disabled", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            SettingsDialog dialog = new SettingsDialog();
            // The dialog gets the current lists so it can check the matching boxes. Its handlers
            // assign new lists rather than changing these, so closing without Save leaves the
            // plugin's filters as they were.
            dialog.FilteredRecordEvents = FilteredRecordEvents;
            dialog.FilteredPlayEvents = FilteredPlayEvents;
            if (dialog.ShowDialog() == DialogResult.OK)
            {
                // Only Save sets OK, and then both lists are taken even if only one mode was
                // edited.
                FilteredRecordEvents = dialog.FilteredRecordEvents;
                FilteredPlayEvents = dialog.FilteredPlayEvents;
            }
            // A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            dialog.Dispose();
        }

        public override bool OnRecordEventProcess(ref ScriptItem ev)
        {
            // Same membership test as playback, checked against the record list.
            if (FilteredRecordEvents.Contains(ev.EventType))
                return true;
            return false;
        }

        public override void OnRecordStart()
        {
        }

        public override void OnRecordStop()
        {
        }

        public override void OnScriptPlay(int index)
        {
        }

        public override void OnScriptStop(int index)
        {
        }

        public override string Version
        {
            get { return "1.0.0.0"; }
        }
    }

}
