/*
 * Lets the user set a memory-cleaning interval in seconds, start or stop the cleaner, and switch
 * its autostart on or off. Form1_Load reads the stored "Time" value from
 * HKLM\SOFTWARE\Apps\MemoryCleaner\Settings into Globalis.Time and the text box. The Apply button
 * runs accept_tbox, which clamps the value to at least 10, writes it back and calls start. start
 * and stop only launch separate executables found in \Windows. Autostart is tracked by whether a
 * shortcut exists in \Windows\Автозагрузка, mirrored in checkBox1 and the text of manilaButton3.
 */
using System;
using System.Windows.Forms;
using Microsoft.WindowsCE.Forms;
using Microsoft.Win32;
using System.Diagnostics;
using System.IO;

namespace SmartDeviceProject2
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        private System.ComponentModel.IContainer components;

        private System.Windows.Forms.MainMenu mainMenu1;
        private Microsoft.WindowsCE.Forms.InputPanel inputPanel1;
        private System.Windows.Forms.TextBox textBox1;
        private System.Windows.Forms.Label label1;
        public System.Windows.Forms.CheckBox checkBox1;
        private System.Windows.Forms.MenuItem menuItem1;
        private System.Windows.Forms.MenuItem menuItem2;
        private System.Windows.Forms.Label label2;
        private ValtaTia.ManilaDotNetSDK.ManilaButton manilaButton1;
        private ValtaTia.ManilaDotNetSDK.ManilaButton manilaButton2;
        private ValtaTia.ManilaDotNetSDK.ManilaButton manilaButton3;
        private ValtaTia.ManilaDotNetSDK.ManilaButton manilaButton4;


        /// <summary>
        /// Checks for the full path but launches by bare file name. If the executable is missing,
        /// it shows a reinstall message and launches nothing. Disposing the Process right after
        /// Start only releases this form's handle to it.
        /// </summary>
        public void stop()
        {
            if (File.Exists("\\Windows\\StopCleaner.exe"))
            {
            Process proc = new Process();
            proc.StartInfo.FileName = "StopCleaner.exe";
            proc.Start();
            proc.Dispose();
            }
            else
            {
                MessageBox.Show("Не найдена служба остоновки процесса \\Windows\\StopCleaner.exe Переустановите приложение");
                return;
            }
        }

        /// <summary>
        /// Returns true when the launcher was started and false when it is missing.
        /// manilaButton1_Click shows its confirmation only on true.
        /// </summary>
        public Boolean start()
        {
            if (File.Exists("\\Windows\\MemCleanStart.exe"))
            {

                Process proc = new Process();
                proc.StartInfo.FileName = "MemCleanStart.exe";
                proc.Start();
                proc.Dispose();
                return true;
            }
            else
            {
                MessageBox.Show("Не найдена служба рестарта процесса \\Windows\\MemCleanStart.exe Переустановите приложение");
                return false;
            }
        }


        /// <summary>
        /// The text can only hold up to three digits, because textBox1_TextChanged clears any
        /// non-digit and MaxLength is 3. Converting through Int32 normalizes the value: "045" is
        /// stored as "45", and "5" or "007" is replaced by "10" both in the box and in the
        /// registry. Both branches write "Time" as a string and then call start. Empty text writes
        /// nothing.
        /// </summary>
        public void accept_tbox()
        {
            String val = textBox1.Text;
            if (textBox1.Text.Length > 0)
            {
                Int32 number = Convert.ToInt32(val);
                if (number >= 10)
                {
                    val = Convert.ToString(number);
                    RegistryKey settings = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\Apps\\MemoryCleaner\\Settings");
                    settings.SetValue("Time", val);
                    settings.Close();
                    start();
                }
                else
                {
                    MessageBox.Show("Минимальное значение установленно в 10 сек!");
                    textBox1.Text = "10";
                    RegistryKey settings = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\Apps\\MemoryCleaner\\Settings");
                    settings.SetValue("Time", "10");
                    settings.Close();
                    start();
                }
            }
            else 
            {
                MessageBox.Show("Невозможно применить. Поле вводо пустое.");
            }
        }
        /// <summary>
        /// Autostart is considered on only if the shortcut is already in the startup folder.
        /// Because checkBox1.AutoCheck is false, only code changes its state.
        /// </summary>
        public Form1()
        {
            InitializeComponent();
            if (File.Exists("\\Windows\\Автозагрузка\\MemCleaner.lnk"))
            {
                this.checkBox1.CheckState = CheckState.Checked;
                this.manilaButton3.ButtonText = "Выкл";
            }
            else
            {
                this.manilaButton3.ButtonText = "Вкл";
            } 
        }

        /// <summary>
        /// Any non-digit clears the whole field rather than just removing that character. Setting
        /// Text raises this event again with an empty string, which passes the check.
        /// </summary>
        private void textBox1_TextChanged(object sender, EventArgs e)
        {
            string check=textBox1.Text;
            foreach(char chr in check.ToCharArray())
                if (char.IsDigit(chr) != true)
                {
                    MessageBox.Show("Возможен ввод только цифр");
                    textBox1.Text = "";
                }
        }
        private void button1_Click(object sender, EventArgs e)
        {
           
        }

        private void button2_Click(object sender, EventArgs e)
        {
            
            
        }
        /// <summary>
        /// The registry holds the interval as a string. It is kept in Globalis.Time as read, while
        /// the text box shows the Int32-normalized form.
        /// </summary>
        private void Form1_Load(object sender, EventArgs e)
        {
           RegistryKey settings = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Apps\\MemoryCleaner\\Settings");
            Globalis.Time = (string)settings.GetValue("Time");
            settings.Close();
            Int32 time=Convert.ToInt32(Globalis.Time);
            textBox1.Text = Convert.ToString(time);

        }

        private void label1_ParentChanged(object sender, EventArgs e)
        {
           
        }

        private void checkBox1_CheckStateChanged(object sender, EventArgs e)
        {
          
        }

        private void menuItem1_Click(object sender, EventArgs e)
        {
            Application.Exit();
        }

        private void menuItem1_Click_1(object sender, EventArgs e)
        {
            Application.Exit();
        }

        private void menuItem2_Click(object sender, EventArgs e)
        {
            MessageBox.Show("Разработанна by DevAuthor. Cпасибо HelperOne и HelperTwo - за помощь в разработке программы. И  отдельное спасибо TesterOne, TesterTwo, TesterThree за помощь в тестирование приложения.Если вам понравилась программа можете помочь ее разработчику WMR000000000000 ");
        }

        private void label2_ParentChanged(object sender, EventArgs e)
        {

        }

        private void manilaButton1_Click(object sender, EventArgs e)
        {
            if (start() == true)
            {
                MessageBox.Show("Служба запущена");
            }
        }

        /// <summary>
        /// checkBox1 is the only record of the autostart state. Enabling copies
        /// \Windows\MemCleaner.lnk into the startup folder and fails with a message if the source
        /// shortcut is absent. Disabling deletes the startup copy and needs no source.
        /// </summary>
        private void manilaButton3_Click(object sender, EventArgs e)
        {
            if (this.checkBox1.CheckState == CheckState.Unchecked)
            {
                if (System.IO.File.Exists("\\Windows\\MemCleaner.lnk"))
                {
                    System.IO.File.Copy("\\Windows\\MemCleaner.lnk", "\\Windows\\Автозагрузка\\MemCleaner.lnk");
                    this.checkBox1.CheckState = CheckState.Checked;
                    this.manilaButton3.ButtonText = "Выкл";
                }
                else
                {
                    MessageBox.Show("Не найден линк для запуска \\Windows\\MemCleaner.lnk");
                }
            }
            else
            {
                this.checkBox1.CheckState = CheckState.Unchecked;
                System.IO.File.Delete("\\Windows\\Автозагрузка\\MemCleaner.lnk");
                this.manilaButton3.ButtonText = "Вкл";
            } 
        }

        /// <summary>
        /// The result of stop is not checked, so no confirmation is shown.
        /// </summary>
        private void manilaButton2_Click(object sender, EventArgs e)
        {
            stop();
        }

        /// <summary>
        /// This is the Apply button, which saves the interval and then starts the cleaner.
        /// </summary>
        private void manilaButton4_Click(object sender, EventArgs e)
        {
            accept_tbox();
        }

       
    }
}
