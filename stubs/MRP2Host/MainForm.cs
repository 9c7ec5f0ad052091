// Stand-in for the host recorder program, the maker's program, which is not rebuilt. It does the
// host's part for the plugins and no more: it loads a script and the plugins, hands every event
// through them when it plays or "records" the script, and prints what is played or recorded.
// Start: MRP2Host.exe [script file] [-countN] [-autorun] [-end]
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using MRP2.Script;
using MRP2Plugin;

namespace MRP2Host
{
    public class MainForm : Form
    {
        private const int WM_HOTKEY = 0x312;
        private readonly Script script = new Script();
        private readonly List<ScriptItem> captured = new List<ScriptItem>();
        private readonly List<Plugin> plugins = new List<Plugin>();
        private readonly ListBox events = new ListBox { Dock = DockStyle.Fill };
        private readonly ToolStripMenuItem pluginsMenu = new ToolStripMenuItem("Plugins");
        private int count = 1;
        private bool autorun, end;

        [STAThread]
        public static void Main(string[] args)
        {
            Application.Run(new MainForm(args));
        }

        public MainForm(string[] args)
        {
            Text = "MRP2 stand-in host";
            Width = 500;
            Height = 400;
            var buttons = new FlowLayoutPanel { Dock = DockStyle.Top, Height = 34 };
            var record = new Button { Text = "Record" };
            var play = new Button { Text = "Play" };
            record.Click += (s, e) => Record();
            play.Click += (s, e) => Play();
            buttons.Controls.AddRange(new Control[] { record, play });
            var menu = new MenuStrip();
            menu.Items.Add(pluginsMenu);
            Controls.AddRange(new Control[] { events, buttons, menu });
            MainMenuStrip = menu;

            foreach (string arg in args)
            {
                if (arg.StartsWith("-count")) count = int.Parse(arg.Substring(6));
                else if (arg == "-autorun") autorun = true;
                else if (arg == "-end") end = true;
                else LoadScript(arg);
            }
            LoadPlugins(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Plugins"));
        }

        /// <summary>One event a line: its kind, a tab, its parameter.</summary>
        private void LoadScript(string file)
        {
            foreach (string line in File.ReadAllLines(file))
            {
                if (line.Trim().Length == 0) continue;
                string[] parts = line.Split(new[] { '\t' }, 2);
                captured.Add(new ScriptItem { EventType = MRP2.Script.Convert.StringToEvent(parts[0]), EventParameter = parts.Length > 1 ? parts[1] : "" });
            }
            script.Items.AddRange(captured);
        }

        private void LoadPlugins(string folder)
        {
            if (!Directory.Exists(folder)) return;
            foreach (string file in Directory.GetFiles(folder, "*.dll"))
            {
                foreach (Type type in Assembly.LoadFrom(file).GetTypes())
                {
                    if (type.IsAbstract || !type.IsSubclassOf(typeof(Plugin))) continue;
                    Plugin plugin = (Plugin)Activator.CreateInstance(type);
                    plugin.AssemblyName = Path.GetFileName(file);
                    plugin.Context = new MRP2Context(this, script);
                    plugin.OnPluginLoad();
                    plugins.Add(plugin);

                    var item = new ToolStripMenuItem(plugin.Name);
                    var enabled = new ToolStripMenuItem("Enabled") { Checked = true, CheckOnClick = true };
                    enabled.CheckedChanged += (s, e) => plugin.Disabled = !enabled.Checked;
                    var settings = new ToolStripMenuItem("Settings") { Enabled = plugin.HasSettings };
                    settings.Click += (s, e) => plugin.OnPluginSettings();
                    item.DropDownItems.Add(enabled);
                    item.DropDownItems.Add(settings);
                    ToolStripMenuItem own = plugin.OnPluginCreateToolStripMenuItem();
                    if (own != null) item.DropDownItems.Add(own);
                    pluginsMenu.DropDownItems.Add(item);
                }
            }
        }

        private void Play()
        {
            Print("Play");
            List<Plugin> enabled = plugins.FindAll(p => !p.Disabled);
            foreach (Plugin p in enabled) p.OnScriptPlay(0);
            for (int i = 0; i < script.Items.Count; i++)
            {
                ScriptItem item = script.Items[i];
                bool dropped = false;
                foreach (Plugin p in enabled)
                    if (dropped = p.OnPlayEventProcess(i, ref item)) break;
                if (!dropped) Print(i, item);
            }
            foreach (Plugin p in enabled) p.OnScriptStop(0);
        }

        /// <summary>The events loaded at start stand for the input captured while recording.</summary>
        private void Record()
        {
            Print("Record");
            List<Plugin> enabled = plugins.FindAll(p => !p.Disabled);
            foreach (Plugin p in enabled) p.OnRecordStart();
            script.Items.Clear();
            foreach (ScriptItem input in captured)
            {
                ScriptItem item = input;
                bool dropped = false;
                foreach (Plugin p in enabled)
                    if (dropped = p.OnRecordEventProcess(ref item)) break;
                if (!dropped) script.Items.Add(item);
            }
            foreach (Plugin p in enabled) p.OnRecordStop();
            for (int i = 0; i < script.Items.Count; i++) Print(i, script.Items[i]);
        }

        private void Print(int index, ScriptItem item)
        {
            Print(index + "\t" + item.EventType + "\t" + item.EventParameter);
        }

        private void Print(string line)
        {
            events.Items.Add(line);
            Console.WriteLine(line);
        }

        protected override void OnShown(EventArgs e)
        {
            base.OnShown(e);
            if (!autorun) return;
            for (int n = 0; n < count; n++) Play();
            if (end) Close();
        }

        protected override void WndProc(ref Message m)
        {
            base.WndProc(ref m);
            if (m.Msg != WM_HOTKEY) return;
            if (m.WParam.ToInt32() == 1020) Record();
            else if (m.WParam.ToInt32() == 1021) Play();
        }

        protected override void OnFormClosed(FormClosedEventArgs e)
        {
            foreach (Plugin p in plugins) p.OnPluginClose();
            base.OnFormClosed(e);
        }
    }
}
