/*
 * Checks that the plugin's settings dialog keeps separate dropped-event sets for recording and for
 * playing, and that it applies them only on save. Each test drives the modal dialog through
 * Modal.OnNext, then feeds single events to the plugin's record and play hooks.
 */
using System.Windows.Forms;
using MRP2.Script;
using Xunit;

public class PickyRecorderTests
{
    private readonly PickyRecorder.PickyRecorder plugin = new PickyRecorder.PickyRecorder();

    /// <summary>
    /// True when the event is kept: the hook returns true to drop an event, so the result is
    /// negated.
    /// </summary>
    private bool Records(Events kind)
    {
        var item = new ScriptItem { EventType = kind };
        return !plugin.OnRecordEventProcess(ref item);
    }

    private bool Plays(Events kind)
    {
        var item = new ScriptItem { EventType = kind };
        return !plugin.OnPlayEventProcess(0, ref item);
    }

    private static void Tick(Form dialog, string mode, string box)
    {
        // Index 1 shows the playing filters and 0 the recording ones; the box is ticked after the
        // switch, so it lands in that mode's set.
        Modal.Find<ComboBox>(dialog, "FilteredEventsType").SelectedIndex = mode == "Playing" ? 1 : 0;
        Modal.Find<CheckBox>(dialog, box).Checked = true;
    }

    [Fact]
    public void SavedFiltersDropTheirKindsForRecordingAndPlayingSeparately()
    {
        Modal.OnNext(dialog =>
        {
            Tick(dialog, "Playing", "Delay");
            Tick(dialog, "Recording", "KeyDownBox");
            Modal.Find<Button>(dialog, "Save_Button").PerformClick();
        });
        // Armed before this click, because the click returns only after the dialog has closed.
        plugin.OnPluginCreateToolStripMenuItem().PerformClick();

        Assert.False(Records(Events.KeyDown));
        Assert.True(Records(Events.Delay));
        Assert.False(Plays(Events.Delay));
        Assert.True(Plays(Events.KeyDown));
        Assert.True(Plays(Events.Keyboard));
    }

    [Fact]
    public void ClosingWithoutSaveKeepsTheOldFilters()
    {
        Modal.OnNext(dialog => { Tick(dialog, "Playing", "Delay"); Modal.Find<Button>(dialog, "Save_Button").PerformClick(); });
        plugin.OnPluginSettings();
        Modal.OnNext(dialog =>
        {
            Tick(dialog, "Playing", "KeyUpBox");
            dialog.Close();
        });
        plugin.OnPluginSettings();

        // Delay is still dropped and KeyUp is still played, so the closed dialog's tick was
        // discarded.
        Assert.False(Plays(Events.Delay));
        Assert.True(Plays(Events.KeyUp));
    }
}
