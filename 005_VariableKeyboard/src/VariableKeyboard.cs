/*
 * Rewrites keyboard text during script playback. Each keyboard event's parameter is checked
 * against every variable in a static list. A matching name is replaced with the variable's current
 * value, the replacement is added to a static log, and the value's action runs, so integer values
 * step. The settings dialog binds to the same list and shows the log. Playback, the menu and the
 * dialog therefore share one set of static state. The recording hooks leave events unchanged.
 */
using MRP2Plugin;
using MRP2.Script;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;
using System.Text.RegularExpressions;

namespace VariableKeyboard
{
    public class VariableKeyboard : Plugin
    {
        /// <summary>
        /// Static, so the dialog, the menu handlers and playback all work on one list. As a
        /// BindingList, a bound grid follows adds, removes and item PropertyChanged events.
        /// </summary>
        public static BindingList<KeyboardVariable> keyboardVariables = new BindingList<KeyboardVariable>();
        /// <summary>
        /// Grows for as long as the process runs. Nothing in this class clears it.
        /// </summary>
        public static string LogText = "";



        /// <summary>
        /// Linear search with exact string comparison. The dialog uses it to reject duplicate
        /// names.
        /// </summary>
        public static bool ContainsVariableName(string name)
        {
            foreach (KeyboardVariable var in keyboardVariables) if (var.Name == name) return true;
            return false;
        }

        public static void RestoreDefaultVariableValues()
        {
            if (MessageBox.Show("Are you sure you want to restore your variables to their default value?",
                "VariableKeyboard Plugin",
                MessageBoxButtons.OKCancel,
                MessageBoxIcon.Asterisk) == DialogResult.OK)
            {
                // Each value goes back to the snapshot taken when it was built. Values created
                // since then are unaffected by older ones.
                foreach (KeyboardVariable keyboardVariable in keyboardVariables)
                    keyboardVariable.Value.RestoreDefaultValue();
            }
        }


        public override string Version{get{return "1.0.1.0";}}
        public override string Author{get{return "Lanvitro";}}
        public override string Description { get { return "Use a variable string to type on keyboard!"; } }
        public override bool HasSettings{get { return true; }}
        public override string Name { get { return "VariableKeyboard"; } }

        public override bool OnRecordEventProcess(ref MRP2.Script.ScriptItem ev)
        {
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

        public override bool OnPlayEventProcess(int index, ref MRP2.Script.ScriptItem ev)
        {
            // Only the two keyboard event types are examined. Every other event passes through
            // untouched.
            if (ev.EventType == Events.Keyboard || ev.EventType == Events.KeyboardSupplement)
            {
                // Variables apply in list order, each one to the output of the previous ones. So
                // text inserted by an earlier variable can be matched by a later one. For example,
                // with A→"B" and B→"x" using Contains, "A" becomes "B" and then "x".
                foreach(KeyboardVariable variable in keyboardVariables)
                {
                    bool replaced = false;

                    if (variable.FindMethod == KeyboardVariable.FindMethods.Whole)
                    {
                        if (ev.EventParameter == variable.Name)
                        {
                            // Whole matches only when the entire parameter equals the name.
                            ev.EventParameter = variable.Value.ToString();
                            replaced = true;
                        }
                    }
                    else if (variable.FindMethod == KeyboardVariable.FindMethods.Contains)
                    {
                        if (ev.EventParameter.Contains(variable.Name))
                        {
                            // Replaces every occurrence, but the action below runs only once per
                            // event. For example, "aa" with name "a" and an integer value of 1
                            // stepping by 1 becomes "11", and the value then becomes 2.
                            ev.EventParameter = ev.EventParameter.Replace(variable.Name, variable.Value.ToString());
                            replaced = true;
                        }
                    }
                    else
                    {
                        // The name is used as a regex pattern. RegexContains turns a pattern
                        // exception into false, so the replacer is reached only when Regex.Match
                        // returned a result.
                        if (RegexContains(ev.EventParameter, variable.Name))
                        {
                            ev.EventParameter = RegexStringReplacer(ev.EventParameter, variable.Value.ToString(), variable.Name);
                            replaced = true;
                        }
                    }


                    if (replaced)
                    {
                        // Logs the value before PerformAction runs, which is the text that was
                        // actually inserted.
                        LogText += "Replaced variable " + variable.Name + " with value \"" + variable.Value.ToString() + "\" at event " + index.ToString() + Environment.NewLine;
                        // The integer steps after it is used, so the next matching event receives
                        // the new value.
                        variable.Value.PerformAction();
                    }
                }
            }

            // Returns false even when ev was rewritten through the ref parameter.
            return false;
        }

        public override ToolStripMenuItem OnPluginCreateToolStripMenuItem()
        {
            ToolStripMenuItem pluginMenu = new ToolStripMenuItem("VariableKeyboard");
            ToolStripMenuItem settingsMenu = new ToolStripMenuItem("Settings");
            ToolStripMenuItem defaultValues = new ToolStripMenuItem("Restore Default Values");
            // Ctrl+Shift+D restores defaults, with the same confirmation prompt.
            defaultValues.ShortcutKeys = Keys.Shift | Keys.Control | Keys.D;

            pluginMenu.Click += new EventHandler(pluginMenu_Click);
            settingsMenu.Click += new EventHandler(settingsMenu_Click);
            defaultValues.Click += new EventHandler(defaultsMenu_Click);

            pluginMenu.DropDownItems.Add(defaultValues);
            pluginMenu.DropDownItems.Add(new ToolStripSeparator());
            pluginMenu.DropDownItems.Add(settingsMenu);

            return pluginMenu;
        }

        private void defaultsMenu_Click(object sender, EventArgs e)
        {
            RestoreDefaultVariableValues();
        }
        private void settingsMenu_Click(object sender, EventArgs e)
        {
            this.OnPluginSettings();
        }
        private void pluginMenu_Click(object sender, EventArgs e)
        {
        }


        public override void OnPluginSettings()
        {
            SettingsDialog dialog = new SettingsDialog();
            // Binds the grid to the shared list. Adds and removes made in the dialog therefore
            // change the list that playback uses.
            dialog.Variables_DataGridView.DataSource = keyboardVariables;
            // An empty log leaves the designer's placeholder text in place.
            if (LogText.Length > 0) dialog.ReplaceLog_TextBox.Text = LogText;
            dialog.ShowDialog();
            // Unbinds the grid so it stops listening to the shared list once the dialog is closed.
            dialog.Variables_DataGridView.DataSource = null;
            dialog.Dispose();
        }
        public override void OnPluginClose()
        {
        }
        public override void OnPluginLoad()
        {
        }

        /// <summary>
        /// Works through matches from last to first so earlier indexes stay valid as the length
        /// changes. For example, with "a1b1", pattern "1" and value "xy": index 3 gives "a1bxy",
        /// then index 1 gives "axybxy". The value is inserted literally, so "$" sequences are not
        /// expanded.
        /// </summary>
        private string RegexStringReplacer(string str, string value, string pattern)
        {
            MatchCollection matches = Regex.Matches(str, pattern);
            for (int i = matches.Count - 1; i >= 0; i--)
            {
                Match match = matches[i];
                str = str.Remove(match.Index, match.Length);
                str = str.Insert(match.Index, value);
            }
            return str;
        }
        private bool RegexContains(string str, string pattern)
        {
            try
            {
                // An invalid pattern throws here. The catch turns that into false.
                return Regex.Match(str, pattern).Success;
            }
            catch
            {
            }

            return false;
        }
    }
}
