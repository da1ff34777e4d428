using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Microsoft.Win32;
using ValtaTia.ManilaDotNetSDK;
using Xunit;

// Form1 works on the process's working directory and registry, so the tests run one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace SmartDeviceProject2.Tests
{
    /// <summary>
    /// One device folder for the test run, laid out by stubs/device/ramcleaner.sh as for the
    /// README's start command; Mono reads MONO_REGISTRY_PATH once, so the folder is shared and
    /// each test lays it out again. Form1 is built and shown as Program does it, on a thread of
    /// its own, and every MessageBox it shows is read and dismissed.
    /// </summary>
    static class Device
    {
        static readonly string Script = FindScript();
        public static readonly string Dir = Path.Combine(Path.GetTempPath(), "ramcleaner-tests-" + Process.GetCurrentProcess().Id);
        public const string StartupLink = "\\Windows\\Автозагрузка\\MemCleaner.lnk";

        static Device()
        {
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Dir, "registry"));
        }

        static string FindScript()
        {
            for (var dir = new DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory); dir != null; dir = dir.Parent)
            {
                string script = Path.Combine(dir.FullName, "stubs", "device", "ramcleaner.sh");
                if (File.Exists(script)) return script;
            }
            throw new FileNotFoundException("stubs/device/ramcleaner.sh");
        }

        /// <summary>Lays the folder out afresh, with the given Time setting and no log.</summary>
        public static void Layout(string time = "10", bool startupLink = false)
        {
            var layout = Process.Start(new ProcessStartInfo("bash", $"\"{Script}\" \"{Dir}\" --layout-only") { UseShellExecute = false });
            layout.WaitForExit();
            Assert.Equal(0, layout.ExitCode);
            Environment.CurrentDirectory = Dir;
            File.Delete("cleaner.log");
            File.Delete(StartupLink);
            if (startupLink) File.Copy("\\Windows\\MemCleaner.lnk", StartupLink);
            using (var settings = Registry.LocalMachine.CreateSubKey("SOFTWARE\\Apps\\MemoryCleaner\\Settings"))
                settings.SetValue("Time", time);
        }

        public static string StoredTime()
        {
            using (var settings = Registry.LocalMachine.OpenSubKey("SOFTWARE\\Apps\\MemoryCleaner\\Settings"))
                return (string)settings.GetValue("Time");
        }

        /// <summary>The lines the service stand-ins logged, waiting a little for them to run.</summary>
        public static string[] Log(int expected)
        {
            for (int i = 0; i < 50 && Lines().Length < expected; i++) Thread.Sleep(100);
            return Lines();
        }

        static string[] Lines() => File.Exists("cleaner.log") ? File.ReadAllLines("cleaner.log") : new string[0];

        /// <summary>Runs a test against a shown Form1 on a UI thread of its own.</summary>
        public static void WithForm(Action<Form1> test)
        {
            Exception failure = null;
            var ui = new Thread(() =>
            {
                try
                {
                    var form = new Form1();
                    form.Show();
                    try { test(form); }
                    finally { form.Dispose(); }
                }
                catch (Exception e) { failure = e; }
            });
            ui.SetApartmentState(ApartmentState.STA);
            ui.Start();
            ui.Join();
            if (failure != null) throw new Exception(failure.Message, failure);
        }

        public static T Get<T>(this Form form, string name) where T : Control => (T)form.Controls[name];

        public static void Click(Control c) =>
            typeof(Control).GetMethod("OnClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(c, new object[] { EventArgs.Empty });

        /// <summary>Runs an action and returns the texts of the message boxes it showed, each dismissed.</summary>
        public static string[] Messages(Action act)
        {
            var texts = new System.Collections.Generic.List<string>();
            var timer = new System.Windows.Forms.Timer { Interval = 50 };
            timer.Tick += (s, e) =>
            {
                foreach (Form box in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
                {
                    texts.Add((string)box.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(box));
                    box.Close();
                }
            };
            timer.Start();
            try { act(); }
            finally { timer.Dispose(); }
            return texts.ToArray();
        }
    }
}
