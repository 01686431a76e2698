using System;
using System.Linq;
using System.Runtime.ExceptionServices;
using System.Threading;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace TELNORO.Common.Util.Tests
{
    /// <summary>Runs test bodies on one thread that keeps a message loop, as a program's forms do.</summary>
    static class Ui
    {
        static Control host;
        static readonly Lazy<bool> started = new Lazy<bool>(Start);

        static bool Start()
        {
            var ready = new ManualResetEventSlim();
            var loop = new Thread(() => { host = new Control(); host.CreateControl(); ready.Set(); Application.Run(); });
            loop.IsBackground = true;
            loop.SetApartmentState(ApartmentState.STA);
            loop.Start();
            ready.Wait();
            return true;
        }

        public static void Run(Action body)
        {
            Exception failure = null;
            if (!started.Value) return;
            host.Invoke((Action)(() => { try { body(); } catch (Exception e) { failure = e; } }));
            if (failure != null) ExceptionDispatchInfo.Capture(failure).Throw();
        }

        /// <summary>A shown form that holds the controls.</summary>
        public static Form Show(params Control[] controls)
        {
            var form = new Form();
            form.Controls.AddRange(controls);
            form.Show();
            Application.DoEvents();
            return form;
        }

        /// <summary>Once a form of type T shows, hands it to handle; call it before what opens the form.</summary>
        public static void WhenShown<T>(Action<T> handle) where T : Form
        {
            var poll = new System.Windows.Forms.Timer { Interval = 50 };
            poll.Tick += (s, e) =>
            {
                T shown = Application.OpenForms.OfType<T>().FirstOrDefault(f => f.Visible);
                if (shown == null) return;
                poll.Dispose();
                handle(shown);
            };
            poll.Start();
        }
    }
}
