using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

// The tests run in the test host's own application domain (xunit.runner.json): under Mono a
// separate domain's test discovery can stall, and its unload waits for ever on a UI thread held
// in a message box.
[assembly: CollectionBehavior(DisableTestParallelization = true)]
[assembly: RALSANOR.Tests.FinalizeAfterEachTest]

namespace RALSANOR.Tests
{
    /// <summary>
    /// Starts the web API stand-in (stubs/ralsanor-api) on a free loopback port and points the
    /// program's URL settings at it.
    /// </summary>
    public sealed class ApiServer : IDisposable
    {
        private readonly Process server;

        public ApiServer()
        {
            string dir = Path.GetDirectoryName(typeof(ApiServer).Assembly.Location);
            while (!File.Exists(Path.Combine(dir, "stubs", "ralsanor-api", "server.py")))
            {
                dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar));
            }
            server = Process.Start(new ProcessStartInfo("python3", "\"" + Path.Combine(dir, "stubs", "ralsanor-api", "server.py") + "\" --port 0")
            {
                UseShellExecute = false,
                RedirectStandardOutput = true
            });
            string baseUrl = server.StandardOutput.ReadLine().Replace("listening on ", "");
            PROSCAN.Properties.Settings.Default["LoginUrl"] = baseUrl + "erpapi/api/Login/userlogin/";
            PROSCAN.Properties.Settings.Default["StatusUrl"] = baseUrl + "erpapi/api/CallEntry/filalmstr/";
        }

        public void Dispose()
        {
            server.Kill();
            server.Dispose();
        }

        private static readonly System.Collections.Concurrent.BlockingCollection<Action> uiWork = new System.Collections.Concurrent.BlockingCollection<Action>();

        /// <summary>
        /// Runs a test body on the one UI thread that all tests share, with the WinForms
        /// synchronisation context that the program's awaits return to; WinForms under Mono
        /// serves that context from the first thread that uses it. The test ends once the status
        /// loads that its forms' constructors start (async void, so no test can await them) have
        /// finished, so that none runs on into the next test.
        /// </summary>
        public static void OnUiThread(Action body)
        {
            lock (uiWork)
            {
                if (uiThread == null)
                {
                    uiThread = new System.Threading.Thread(() =>
                    {
                        try
                        {
                            System.Threading.SynchronizationContext.SetSynchronizationContext(uiContext = new UiContext());
                            // Else each new control puts a plain WinForms context back.
                            WindowsFormsSynchronizationContext.AutoInstall = false;
                            while (true)
                            {
                                Action next;
                                if (uiWork.TryTake(out next, 10))
                                {
                                    next();
                                }
                                Application.DoEvents();
                            }
                        }
                        catch (Exception ex)
                        {
                            // Most often WinForms could not open the display.
                            uiFailure = uiFailure ?? new Exception("the UI thread could not run: " + ex.GetBaseException().Message, ex);
                        }
                    }) { IsBackground = true };
                    uiThread.SetApartmentState(System.Threading.ApartmentState.STA);
                    uiThread.Start();
                }
            }
            Exception failure = null;
            var done = new System.Threading.ManualResetEventSlim();
            uiWork.Add(() =>
            {
                try
                {
                    body();
                    PumpUntil(() => uiContext.Running == 0);
                }
                catch (Exception ex)
                {
                    failure = ex;
                }
                done.Set();
            });
            // A body held up on the UI thread (a message box no one answers) fails its test
            // instead of holding up the run, and every later test then fails at once.
            var watch = Stopwatch.StartNew();
            while (!done.Wait(100))
            {
                if (uiFailure != null)
                {
                    throw uiFailure;
                }
                if (watch.Elapsed > TimeSpan.FromMinutes(2))
                {
                    throw uiFailure = new TimeoutException("the UI thread did not finish the test; open windows: " +
                        string.Join(", ", Application.OpenForms.Cast<Form>().Select(f => f.Text)));
                }
            }
            if (failure != null)
            {
                throw new Exception(failure.Message, failure);
            }
        }

        private static volatile Exception uiFailure;

        private static UiContext uiContext;

        /// <summary>
        /// The WinForms context, counting the async void methods started on it.
        /// </summary>
        private sealed class UiContext : System.Threading.SynchronizationContext
        {
            private readonly WindowsFormsSynchronizationContext windows = new WindowsFormsSynchronizationContext();

            public int Running;

            public override void Post(System.Threading.SendOrPostCallback d, object state) => windows.Post(d, state);

            public override void Send(System.Threading.SendOrPostCallback d, object state) => windows.Send(d, state);

            public override void OperationStarted() => System.Threading.Interlocked.Increment(ref Running);

            public override void OperationCompleted() => System.Threading.Interlocked.Decrement(ref Running);

            public override System.Threading.SynchronizationContext CreateCopy() => this;
        }

        private static System.Threading.Thread uiThread;

        /// <summary>
        /// Runs the calling thread's message loop until the condition holds, as the program's own
        /// loop would between events.
        /// </summary>
        public static void PumpUntil(Func<bool> condition, int seconds = 20)
        {
            var watch = Stopwatch.StartNew();
            while (!condition())
            {
                Assert.True(watch.Elapsed.TotalSeconds < seconds, "timed out");
                Application.DoEvents();
                System.Threading.Thread.Sleep(10);
            }
        }

        public static T Field<T>(object owner, string name)
        {
            return (T)owner.GetType().GetField(name, System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).GetValue(owner);
        }
    }

    /// <summary>
    /// After each test the fonts and bitmaps its windows leave are finalized at once, while
    /// nothing draws: finalized later on the finalizer thread, they race the next test's drawing
    /// in libgdiplus, which is not safe across threads.
    /// </summary>
    public sealed class FinalizeAfterEachTest : Xunit.Sdk.BeforeAfterTestAttribute
    {
        public override void After(System.Reflection.MethodInfo methodUnderTest)
        {
            GC.Collect();
            GC.WaitForPendingFinalizers();
        }
    }

    [CollectionDefinition("api")]
    public class ApiCollection : ICollectionFixture<ApiServer>
    {
    }
}
