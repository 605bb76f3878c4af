/*
 * Wraps a shown form for tests: a 50 ms Windows Forms timer keeps looking for open message boxes,
 * records their text in Messages and closes them, so the code under test never blocks on a user.
 * The timer only fires while messages are pumped, which is why Click, WaitFor and NextMessage call
 * Application.DoEvents. Controls are found by name anywhere in the form and driven through their
 * own events and properties.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using AxDownloadXFreeLib;

namespace TestHelpers
{
    /// <summary>
    /// A demo's window, shown as the program shows it, driven as a user drives it. Message boxes
    /// that the demo shows are read and closed.
    /// </summary>
    public class DemoWindow : IDisposable
    {
        public readonly Form Form;
        public readonly List<string> Messages = new List<string>();
        /// <summary>
        /// This timer is what closes message boxes.
        /// </summary>
        private readonly System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 50 };

        public DemoWindow(Form form)
        {
            Form = form;
            timer.Tick += delegate { CloseMessageBoxes(); };
            timer.Start();
            form.Show();
            // One pump lets the form finish showing and loading before the test acts.
            Application.DoEvents();
        }

        public AxDownloadX DownloadX
        {
            get { return Find<AxDownloadX>("DownloadX"); }
        }

        /// <summary>The control's own list of files.</summary>
        public ListView List
        {
            // The list and bar sit inside the control's first child; Single throws unless there is
            // exactly one.
            get { return DownloadX.Controls[0].Controls.OfType<ListView>().Single(); }
        }

        public ProgressBar Bar
        {
            get { return DownloadX.Controls[0].Controls.OfType<ProgressBar>().Single(); }
        }

        public string[] Headers
        {
            get { return List.Columns.Cast<ColumnHeader>().Select(c => c.Text).ToArray(); }
        }

        public T Find<T>(string name) where T : Control
        {
            // The search is recursive; Single fails if the name matches no control or more than
            // one.
            return (T)Form.Controls.Find(name, true).Single();
        }

        public void Click(string name)
        {
            // OnClick is protected, so it is called through reflection to raise the Click
            // handlers, then one pump lets the work they started move on.
            typeof(Control).GetMethod("OnClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(Find<Control>(name), new object[] { EventArgs.Empty });
            Application.DoEvents();
        }

        public void Type(string name, string text)
        {
            Find<TextBox>(name).Text = text;
        }

        public void Select(string listName, string text)
        {
            ListBox list = Find<ListBox>(listName);
            // FindStringExact gives -1 when no item matches, which leaves nothing selected.
            list.SelectedIndex = list.FindStringExact(text);
        }

        public string[] Items(string listName)
        {
            return Find<ListBox>(listName).Items.Cast<object>().Select(i => i.ToString()).ToArray();
        }

        /// <summary>Adds a file as a user does: its URL typed, then Add File.</summary>
        public void AddFile(string url)
        {
            Type("txtFileURL", url);
            Click("btnAddFile");
        }

        public bool WaitFor(Func<bool> done, int seconds = 30)
        {
            // Polls every 10 ms while pumping messages; false means the condition was still unmet
            // after the given seconds, 30 by default.
            DateTime end = DateTime.Now.AddSeconds(seconds);
            while (!done())
            {
                if (DateTime.Now > end)
                    return false;
                Application.DoEvents();
                Thread.Sleep(10);
            }
            return true;
        }

        /// <summary>Waits for the next message box and gives its text.</summary>
        public string NextMessage()
        {
            if (!WaitFor(() => Messages.Count > 0))
                throw new TimeoutException("No message box was shown.");
            // Messages are taken oldest first, so several boxes are read in the order they were
            // closed.
            string text = Messages[0];
            Messages.RemoveAt(0);
            return text;
        }

        private void CloseMessageBoxes()
        {
            // The matches are copied to a list first because closing a form changes
            // Application.OpenForms; boxes are picked by type name and their text read from a
            // private field.
            foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
            {
                Messages.Add((string)box.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(box));
                box.Close();
            }
        }

        public void Dispose()
        {
            // The timer stops before the form closes so no tick runs against a closed window.
            timer.Dispose();
            Form.Close();
            Form.Dispose();
        }
    }
}
