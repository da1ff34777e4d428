/*
 * Drives Form1 through its buttons, text box and menu, and checks four things: what the form
 * shows, which message boxes it raises, what it stores in the registry Time setting and which
 * service programs it runs. The device folder and registry are shared, so each test first calls
 * Device.Layout. Checks on controls run inside Device.WithForm while the form is shown. Checks on
 * the registry and cleaner.log come after WithForm returns, once the form is disposed. Device.Log
 * polls for up to about five seconds (50 tries of 100 ms) for the lines the service programs
 * write.
 */
using System.IO;
using System.Windows.Forms;
using ValtaTia.ManilaDotNetSDK;
using Xunit;

namespace SmartDeviceProject2.Tests
{
    public class Form1Tests
    {
        [Fact]
        public void StartShowsTheStoredIntervalAndTheAutostartState()
        {
            // A stored "045" is expected to show as "45", so the leading zero is dropped when the
            // form loads. An existing startup link should read as autostart on, with the toggle
            // offering "Выкл".
            Device.Layout(time: "045", startupLink: true);
            Device.WithForm(form =>
            {
                Assert.Equal("45", form.Get<TextBox>("textBox1").Text);
                Assert.True(form.Get<CheckBox>("checkBox1").Checked);
                Assert.Equal("Выкл", form.Get<ManilaButton>("manilaButton3").ButtonText);
            });
            // The default layout has Time "10" and no startup link, so it checks the opposite
            // autostart state.
            Device.Layout();
            Device.WithForm(form =>
            {
                Assert.False(form.Get<CheckBox>("checkBox1").Checked);
                Assert.Equal("Вкл", form.Get<ManilaButton>("manilaButton3").ButtonText);
            });
        }

        [Fact]
        public void IntervalBoxTakesDigitsOnly()
        {
            Device.Layout();
            Device.WithForm(form =>
            {
                var box = form.Get<TextBox>("textBox1");
                // Setting a non-digit value raises exactly one message, and the box is expected to
                // be cleared to empty.
                Assert.Equal(new[] { "Возможен ввод только цифр" }, Device.Messages(() => box.Text = "4a"));
                Assert.Equal("", box.Text);
            });
        }

        [Fact]
        public void ApplySavesTheIntervalAndStartsTheService()
        {
            Device.Layout();
            Device.WithForm(form =>
            {
                form.Get<TextBox>("textBox1").Text = "45";
                // A valid interval is applied with no message at all.
                Assert.Empty(Device.Messages(() => Device.Click(form.Get<ManilaButton>("manilaButton4"))));
            });
            Assert.Equal("45", Device.StoredTime());
            // Apply is expected to run the starter once, after the value is saved.
            Assert.Equal(new[] { "MemCleanStart.exe" }, Device.Log(1));
        }

        [Fact]
        public void ApplyRaisesAShortIntervalTo10AndRefusesAnEmptyOne()
        {
            Device.Layout(time: "30");
            Device.WithForm(form =>
            {
                var box = form.Get<TextBox>("textBox1");
                var apply = form.Get<ManilaButton>("manilaButton4");
                box.Text = "";
                // An empty box is refused, and the stored "30" must stay unchanged.
                Assert.Equal(new[] { "Невозможно применить. Поле вводо пустое." }, Device.Messages(() => Device.Click(apply)));
                Assert.Equal("30", Device.StoredTime());

                box.Text = "7";
                // With "7", below the minimum, the box is raised to "10". After the form closes,
                // that "10" is what is stored, and the starter has run once.
                Assert.Equal(new[] { "Минимальное значение установленно в 10 сек!" }, Device.Messages(() => Device.Click(apply)));
                Assert.Equal("10", box.Text);
            });
            Assert.Equal("10", Device.StoredTime());
            Assert.Equal(new[] { "MemCleanStart.exe" }, Device.Log(1));
        }

        [Fact]
        public void StartServiceRunsTheStarter()
        {
            Device.Layout();
            Device.WithForm(form =>
                Assert.Equal(new[] { "Служба запущена" }, Device.Messages(() => Device.Click(form.Get<ManilaButton>("manilaButton1")))));
            Assert.Equal(new[] { "MemCleanStart.exe" }, Device.Log(1));
        }

        [Fact]
        public void StopServiceRunsTheStopper()
        {
            Device.Layout();
            Device.WithForm(form =>
                Assert.Empty(Device.Messages(() => Device.Click(form.Get<ManilaButton>("manilaButton2")))));
            Assert.Equal(new[] { "StopCleaner.exe" }, Device.Log(1));
        }

        [Fact]
        public void MissingServiceProgramsAreReportedAndNothingRuns()
        {
            Device.Layout();
            // With both service programs removed, each button reports its own missing path.
            File.Delete("\\Windows\\MemCleanStart.exe");
            File.Delete("\\Windows\\StopCleaner.exe");
            Device.WithForm(form =>
            {
                Assert.Equal(new[] { "Не найдена служба рестарта процесса \\Windows\\MemCleanStart.exe Переустановите приложение" },
                    Device.Messages(() => Device.Click(form.Get<ManilaButton>("manilaButton1"))));
                Assert.Equal(new[] { "Не найдена служба остоновки процесса \\Windows\\StopCleaner.exe Переустановите приложение" },
                    Device.Messages(() => Device.Click(form.Get<ManilaButton>("manilaButton2"))));
            });
            // No log line is expected, so there is nothing to poll for. A fixed half-second wait
            // gives any program that wrongly started time to write one.
            System.Threading.Thread.Sleep(500);
            Assert.False(File.Exists("cleaner.log"));
        }

        [Fact]
        public void AutostartCopiesAndDeletesTheStartupShortcut()
        {
            Device.Layout();
            Device.WithForm(form =>
            {
                var toggle = form.Get<ManilaButton>("manilaButton3");
                // The first click copies the installed link into the startup folder, and the
                // second click deletes it. The check box and the button text follow each change.
                Device.Click(toggle);
                Assert.True(File.Exists(Device.StartupLink));
                Assert.True(form.Get<CheckBox>("checkBox1").Checked);
                Assert.Equal("Выкл", toggle.ButtonText);

                Device.Click(toggle);
                Assert.False(File.Exists(Device.StartupLink));
                Assert.False(form.Get<CheckBox>("checkBox1").Checked);
                Assert.Equal("Вкл", toggle.ButtonText);
            });
        }

        [Fact]
        public void AutostartWithoutTheInstalledShortcutCopiesNothing()
        {
            Device.Layout();
            // Without the installed link, the toggle shows one message and leaves autostart off.
            File.Delete("\\Windows\\MemCleaner.lnk");
            Device.WithForm(form =>
            {
                Assert.Equal(new[] { "Не найден линк для запуска \\Windows\\MemCleaner.lnk" },
                    Device.Messages(() => Device.Click(form.Get<ManilaButton>("manilaButton3"))));
                Assert.False(form.Get<CheckBox>("checkBox1").Checked);
            });
            Assert.False(File.Exists(Device.StartupLink));
        }

        [Fact]
        public void MenuExitEndsTheProgram()
        {
            Device.Layout();
            Device.WithForm(form =>
            {
                // The first menu item is expected to close the form, which shows here as the form
                // being disposed.
                form.Menu.MenuItems[0].PerformClick();
                Assert.True(form.IsDisposed);
            });
        }

        [Fact]
        public void MenuAboutShowsItsText()
        {
            Device.Layout();
            // The second menu item must show exactly one message, and only its opening is
            // compared.
            Device.WithForm(form =>
                Assert.StartsWith("Разработанна by DevAuthor.", Assert.Single(Device.Messages(() => form.Menu.MenuItems[1].PerformClick()))));
        }
    }
}
