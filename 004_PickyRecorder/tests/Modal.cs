using System;
using System.Linq;
using System.Windows.Forms;

static class Modal
{
    /// <summary>Runs act on the next modal window (a dialog or a message box) from inside its
    /// message loop, so that the call that showed it can return.</summary>
    public static void OnNext(Action<Form> act)
    {
        var timer = new Timer { Interval = 50 };
        timer.Tick += (s, e) =>
        {
            Form form = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Modal);
            if (form == null) return;
            timer.Dispose();
            act(form);
        };
        timer.Start();
    }

    public static T Find<T>(Control parent, string name) where T : Control
    {
        return (T)parent.Controls.Find(name, true)[0];
    }

    public static void Press(Form form, string text)
    {
        form.Controls.OfType<Button>().First(b => b.Text == text).PerformClick();
    }
}
