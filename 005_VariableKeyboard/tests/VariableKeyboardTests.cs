/*
 * Exercises the plugin's variable substitution in played keyboard events and its settings dialog.
 * Both work through the static keyboardVariables list and LogText that the plugin and the dialog
 * share. Each test resets both, fills the list directly or through the dialog's controls, then
 * plays events and reads back the rewritten parameter. Message boxes raised by the dialog or the
 * menu are answered through Modal.OnNext, which is armed before the click that opens them.
 */
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using MRP2.Script;
using VariableKeyboard;
using Xunit;
using Plugin = VariableKeyboard.VariableKeyboard;

public class VariableKeyboardTests
{
    private readonly Plugin plugin = new Plugin();

    public VariableKeyboardTests()
    {
        // A fresh list each test: a closed dialog's grid stays bound to the list it was given.
        Plugin.keyboardVariables = new System.ComponentModel.BindingList<KeyboardVariable>();
        // Cleared so that the log assertion sees only this test's lines.
        Plugin.LogText = "";
    }

    private static void Add(string name, KeyboardVariable.KeyboardVariableValue value, KeyboardVariable.FindMethods method)
    {
        Plugin.keyboardVariables.Add(new KeyboardVariable(name, value, method));
    }

    /// <summary>
    /// Playback must not drop the event; the rewritten text comes back through the ref item.
    /// </summary>
    private string Play(string text, Events kind = Events.Keyboard)
    {
        var item = new ScriptItem { EventType = kind, EventParameter = text };
        Assert.False(plugin.OnPlayEventProcess(0, ref item));
        return item.EventParameter;
    }

    [Fact]
    public void PlaybackReplacesByEachFindMethodAndLogsIt()
    {
        Add("NAME", new KeyboardVariable.IntegerValue(5, 1), KeyboardVariable.FindMethods.Contains);
        Add("whole", new KeyboardVariable.StringValue("W"), KeyboardVariable.FindMethods.Whole);
        Add(@"\d{3}", new KeyboardVariable.StringValue("N"), KeyboardVariable.FindMethods.RegularExpression);

        // Both occurrences in one event get 5, and the next event gets 6, so the increment of 1 is
        // applied once per event, not once per occurrence.
        Assert.Equal("hi 5 and 5", Play("hi NAME and NAME"));
        Assert.Equal("hi 6", Play("hi NAME", Events.KeyboardSupplement));
        // Whole replaces only a parameter equal to the name, so "a whole" stays as it is.
        Assert.Equal("W", Play("whole"));
        Assert.Equal("a whole", Play("a whole"));
        // Every three-digit match is replaced: 123 and 456 each become N.
        Assert.Equal("N-N", Play("123-456"));
        // A KeyDown parameter is left untouched.
        Assert.Equal("NAME", Play("NAME", Events.KeyDown));
        string nl = System.Environment.NewLine;
        // Each replacement is logged with the index passed to OnPlayEventProcess, which is 0 here.
        Assert.StartsWith("Replaced variable NAME with value \"5\" at event 0" + nl + "Replaced variable NAME with value \"6\" at event 0" + nl, Plugin.LogText);
    }

    [Fact]
    public void RestoreDefaultValuesMenuResetsTheVariables()
    {
        Add("NAME", new KeyboardVariable.IntegerValue(5, -2), KeyboardVariable.FindMethods.Contains);
        Play("NAME");
        // With an increment of -2, the second play gives 5 - 2 = 3.
        Assert.Equal("3", Play("NAME"));

        // The restore item shows a message box, which is answered with OK before the reset is
        // checked.
        Modal.OnNext(box => Modal.Press(box, "OK"));
        ToolStripItem restore = plugin.OnPluginCreateToolStripMenuItem().DropDownItems[0];
        Assert.Equal(Keys.Control | Keys.Shift | Keys.D, ((ToolStripMenuItem)restore).ShortcutKeys);
        restore.PerformClick();
        Assert.Equal("5", Play("NAME"));
    }

    [Fact]
    public void CreateVariableAddsOneAndRefusesAnEmptyOrUsedName()
    {
        // The dialog is shown modelessly, so its own message boxes are the modal windows that
        // Modal.OnNext finds.
        var dialog = new SettingsDialog();
        dialog.Variables_DataGridView.DataSource = Plugin.keyboardVariables;
        dialog.Show();
        var refused = new List<string>();
        Button create = Modal.Find<Button>(dialog, "Create_Button");

        // An empty name is refused with a message box; its caption is collected and the box is
        // closed.
        Modal.OnNext(box => { refused.Add(box.Text); box.Close(); });
        create.PerformClick();
        Modal.Find<TextBox>(dialog, "VariableName_Text").Text = "X";
        Modal.Find<TextBox>(dialog, "VariableValue_TextBox").Text = "typed";
        // Valid name and value: no handler is armed for this click, and the new row appears in the
        // bound grid.
        create.PerformClick();
        Modal.OnNext(box => { refused.Add(box.Text); box.Close(); });
        create.PerformClick();
        Assert.Equal("X", (string)dialog.Variables_DataGridView.Rows[0].Cells["Name"].Value);
        // Index 1 selects the integer kind, as the cast to IntegerValue below shows.
        Modal.Find<ComboBox>(dialog, "VariableType_ComboBox").SelectedIndex = 1;
        Modal.Find<TextBox>(dialog, "VariableName_Text").Text = "N";
        TextBox increment = Modal.Find<NumericUpDown>(dialog, "IncreaseValue_NumericUpDown").Controls.OfType<TextBox>().Single();
        increment.Clear();
        // 3000000000 exceeds int.MaxValue (2147483647), and the stored increment ends up clamped
        // to int.MaxValue.
        increment.Text = "3000000000";
        create.PerformClick();
        dialog.Close();

        Assert.Equal(new[] { "Empty variable name", "Variable already exists" }, refused);
        Assert.Equal(2, Plugin.keyboardVariables.Count);
        Assert.Equal("typed", Plugin.keyboardVariables[0].Value.ToString());
        Assert.Equal(int.MaxValue, ((KeyboardVariable.IntegerValue)Plugin.keyboardVariables[1].Value).IncrementValue);
    }

    [Fact]
    public void RemoveSelectedTakesTheVariableOutOfPlay()
    {
        Add("NAME", new KeyboardVariable.IntegerValue(5, 1), KeyboardVariable.FindMethods.Contains);
        Add("h[a-z]", new KeyboardVariable.StringValue("Hello"), KeyboardVariable.FindMethods.RegularExpression);
        var dialog = new SettingsDialog();
        dialog.Variables_DataGridView.DataSource = Plugin.keyboardVariables;
        dialog.Show();
        dialog.Variables_DataGridView.ClearSelection();
        dialog.Variables_DataGridView.Rows[1].Selected = true;

        // Only row 1, the h[a-z] variable, is selected, so only that variable is removed.
        dialog.Variables_DataGridView.ContextMenuStrip.Items["deleteSelectedToolStripMenuItem"].PerformClick();
        dialog.Close();

        Assert.Equal("NAME", Assert.Single(Plugin.keyboardVariables).Name);
        // Had h[a-z] stayed, "hi" would have become "Hello"; the 5 shows that NAME still works.
        Assert.Equal("hi 5", Play("hi NAME"));
    }
}
