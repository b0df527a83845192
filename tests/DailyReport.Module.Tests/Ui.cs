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
    static Timer timer;

    public static void Reset()
    {
        foreach (var f in Application.OpenForms.Cast<Form>().ToList()) f.Dispose();
        Messages.Clear();
        TELLEVAN.DataBase.Data.Reset();
        timer?.Dispose();
        timer = new Timer { Interval = 50 };
        timer.Tick += (s, e) =>
        {
            foreach (var f in Application.OpenForms.Cast<Form>().ToList())
                if (f.Visible && f.GetType().Name == "MessageBoxForm")
                {
                    Messages.Add((string)f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f));
                    f.DialogResult = DialogResult.OK;
                }
        };
        timer.Start();
    }

    public static T Field<T>(object form, string name)
    {
        return (T)form.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance).GetValue(form);
    }

    public static void Call(object form, string handler)
    {
        form.GetType().GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance)
            .Invoke(form, new object[] { form, EventArgs.Empty });
    }

    public static DataTable Table(string columns, params object[][] rows)
    {
        var t = new DataTable();
        foreach (var c in columns.Split(',')) t.Columns.Add(c);
        foreach (var r in rows) t.Rows.Add(r);
        return t;
    }
}
