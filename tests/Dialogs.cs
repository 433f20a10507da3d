using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

/// <summary>
/// Answers the modal windows that a click opens: each window that appears while the click runs is
/// handed to answer once, and the text of each message box is kept.
/// </summary>
static class Dialogs
{
    public static List<string> Messages = new List<string>();

    public static void Run(Action click, Action<Form> answer)
    {
        var seen = new HashSet<Form>(Application.OpenForms.Cast<Form>());
        var timer = new Timer { Interval = 20 };
        timer.Tick += (s, e) =>
        {
            foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
            {
                if (f.Visible && seen.Add(f))
                {
                    // Answered after this tick, so a window that the answer opens gets its own tick.
                    Form opened = f;
                    opened.BeginInvoke((MethodInvoker)(() => answer(opened)));
                }
            }
        };
        Messages.Clear();
        timer.Start();
        try { click(); }
        finally { timer.Dispose(); }
    }

    /// <summary>Keeps a message box's text and closes it; any other window goes to other.</summary>
    public static Action<Form> Boxes(Action<Form> other = null)
    {
        return f =>
        {
            FieldInfo text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
            if (text == null) { other?.Invoke(f); return; }
            Messages.Add((string)text.GetValue(f));
            f.Close();
        };
    }

    /// <summary>Types a file name into Mono's file dialog and presses its Save button.</summary>
    public static void Save(FileDialog dialog, string path)
    {
        Func<string, object> field = name => typeof(FileDialog).GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(dialog);
        ((ComboBox)field("fileNameComboBox")).Text = path;
        ((Button)field("openSaveButton")).PerformClick();
    }
}
