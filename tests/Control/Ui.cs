using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Control.Tests
{
    /// <summary>
    /// The controls and the board's events live on one thread for the whole run, as in a
    /// program: each test body runs there, and Pump lets the board's posted events arrive.
    /// </summary>
    public static class Ui
    {
        private static readonly BlockingCollection<Action> work = new BlockingCollection<Action>();

        static Ui()
        {
            var thread = new Thread(() => { foreach (var action in work.GetConsumingEnumerable()) action(); }) { IsBackground = true };
            thread.SetApartmentState(ApartmentState.STA);
            thread.Start();
        }

        public static void Run(Action body)
        {
            Exception error = null;
            using (var done = new ManualResetEventSlim())
            {
                work.Add(() =>
                {
                    try { body(); }
                    catch (Exception ex) { error = ex; }
                    done.Set();
                });
                done.Wait();
            }
            if (error != null)
                throw new Exception(error.Message, error);
        }

        /// <summary>Runs the action, answering OK to each message box it shows; gives the boxes' captions.</summary>
        public static List<string> Answer(Action action)
        {
            var captions = new List<string>();
            using (var clock = new System.Windows.Forms.Timer { Interval = 100 })
            {
                clock.Tick += (s, e) =>
                {
                    foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList())
                    {
                        captions.Add(box.Text);
                        box.Close();
                    }
                };
                clock.Start();
                action();
            }
            return captions;
        }

        /// <summary>Pumps the messages until the condition holds (5 s at most).</summary>
        public static bool Pump(Func<bool> condition)
        {
            var limit = DateTime.Now.AddSeconds(5);
            while (!condition() && DateTime.Now < limit)
            {
                Application.DoEvents();
                Thread.Sleep(10);
            }
            return condition();
        }
    }
}
