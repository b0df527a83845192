using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

/// <summary>
/// Drives the module's forms from a test: a timer answers message boxes with OK (keeping their
/// texts in Messages), and the forms' private controls and handlers are reached by name.
/// </summary>
static class Ui
{
    public static readonly List<string> Messages = new List<string>();
    static readonly List<Func<Form, bool>> handlers = new List<Func<Form, bool>>();
    static Timer timer;

    /// <summary>Hands the next shown form of type T to the action, once.</summary>
    public static void OnForm<T>(Action<T> act) where T : Form
    {
        handlers.Add(f => { if (!(f is T)) return false; act((T)f); return true; });
    }

    /// <summary>Answers the next file dialog with the path, through its own name box and button.</summary>
    public static void OnFileDialog(string path)
    {
        handlers.Add(f =>
        {
            var owner = f.GetType().Name == "DialogForm" ? f.GetType().GetField("owner", BindingFlags.NonPublic | BindingFlags.Instance)?.GetValue(f) as FileDialog : null;
            if (owner == null) return false;
            ((ComboBox)typeof(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(owner)).Text = path;
            ((Button)typeof(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(owner)).PerformClick();
            return true;
        });
    }

    /// <summary>Lets window messages run until the condition holds (at most 10 s).</summary>
    public static void PumpUntil(Func<bool> condition)
    {
        var end = DateTime.Now.AddSeconds(10);
        while (!condition() && DateTime.Now < end) { Application.DoEvents(); System.Threading.Thread.Sleep(10); }
    }

    public static void Reset()
    {
        foreach (var f in Application.OpenForms.Cast<Form>().ToList()) f.Dispose();
        Messages.Clear();
        handlers.Clear();
        TELLEVAN.DataBase.Data.Reset();
        timer?.Dispose();
        timer = new Timer { Interval = 50 };
        timer.Tick += (s, e) =>
        {
            foreach (var f in Application.OpenForms.Cast<Form>().ToList())
            {
                if (!f.Visible) continue;
                if (f.GetType().Name == "MessageBoxForm")
                {
                    Messages.Add((string)f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f));
                    f.DialogResult = DialogResult.OK;
                    return;
                }
                var handler = handlers.FirstOrDefault(h => h(f));
                if (handler != null) { handlers.Remove(handler); return; }
            }
        };
        timer.Start();
    }

    public static T Field<T>(object form, string name)
    {
        return (T)form.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).GetValue(form);
    }

    public static void Call(object form, string handler, EventArgs args = null)
    {
        form.GetType().GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance)
            .Invoke(form, new object[] { form, args ?? EventArgs.Empty });
    }

    public static DataTable Table(string columns, params object[][] rows)
    {
        var t = new DataTable();
        foreach (var c in columns.Split(',')) t.Columns.Add(c);
        foreach (var r in rows) t.Rows.Add(r);
        return t;
    }
}
