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
    static readonly HashSet<Form> answered = new HashSet<Form>();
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

    static readonly System.Collections.Concurrent.BlockingCollection<Action> work = new System.Collections.Concurrent.BlockingCollection<Action>();

    /// <summary>Runs a test's body on the one thread that all the forms of the run live on.</summary>
    public static void Run(Action body)
    {
        Exception failure = null;
        using (var done = new System.Threading.ManualResetEventSlim())
        {
            work.Add(() => { try { body(); } catch (Exception ex) { failure = ex; } finally { done.Set(); } });
            done.Wait();
        }
        if (failure != null) System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw();
    }

    static Ui()
    {
        var thread = new System.Threading.Thread(() => { foreach (var action in work.GetConsumingEnumerable()) action(); }) { IsBackground = true };
        thread.SetApartmentState(System.Threading.ApartmentState.STA);
        thread.Start();
    }

    /// <summary>Waits until no message box is open, including those that worker threads show.</summary>
    public static bool NoMessageBoxOpen()
    {
        PumpUntil(() => !Application.OpenForms.Cast<Form>().ToList().Any(f => f.GetType().Name == "MessageBoxForm"));
        return !Application.OpenForms.Cast<Form>().ToList().Any(f => f.GetType().Name == "MessageBoxForm");
    }

    /// <summary>The statements sent so far (worker threads may still be adding).</summary>
    public static string[] Sent()
    {
        lock (TELLEVAN.DataBase.Data.Statements) return TELLEVAN.DataBase.Data.Statements.ToArray();
    }

    public static void Reset()
    {
        // Message boxes that the screens show from worker threads hold those pool threads while
        // they are open; enough threads keep the rest of the run from waiting on them.
        System.Threading.ThreadPool.SetMinThreads(64, 64);
        foreach (var f in Application.OpenForms.Cast<Form>().ToList())
            if (f.InvokeRequired) f.BeginInvoke((Action)f.Close); else f.Dispose();
        Messages.Clear();
        handlers.Clear();
        answered.Clear();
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
                    // A box that a worker thread shows is closed on that thread.
                    if (!answered.Add(f)) continue;
                    Messages.Add((string)f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f));
                    if (f.InvokeRequired) f.BeginInvoke((Action)(() => f.DialogResult = DialogResult.OK));
                    else f.DialogResult = DialogResult.OK;
                    continue;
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
