using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.WindowsCE.Forms;
using Microsoft.Win32;

namespace SmartDeviceProject2
{
    public partial class Form1 : System.Windows.Forms.Form
    {
        protected override void Dispose( bool disposing )
        {
            if( disposing )
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.mainMenu1 = new System.Windows.Forms.MainMenu();
            this.menuItem1 = new System.Windows.Forms.MenuItem();
            this.menuItem2 = new System.Windows.Forms.MenuItem();
            this.inputPanel1 = new Microsoft.WindowsCE.Forms.InputPanel(this.components);
            this.textBox1 = new System.Windows.Forms.TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.checkBox1 = new System.Windows.Forms.CheckBox();
            this.label2 = new System.Windows.Forms.Label();
            this.manilaButton1 = new ValtaTia.ManilaDotNetSDK.ManilaButton();
            this.manilaButton2 = new ValtaTia.ManilaDotNetSDK.ManilaButton();
            this.manilaButton3 = new ValtaTia.ManilaDotNetSDK.ManilaButton();
            this.manilaButton4 = new ValtaTia.ManilaDotNetSDK.ManilaButton();
            this.SuspendLayout();
            // 
            // mainMenu1
            // 
            this.mainMenu1.MenuItems.Add(this.menuItem1);
            this.mainMenu1.MenuItems.Add(this.menuItem2);
            // 
            // menuItem1
            // 
            this.menuItem1.Text = "Выход";
            this.menuItem1.Click += new System.EventHandler(this.menuItem1_Click_1);
            // 
            // menuItem2
            // 
            this.menuItem2.Text = "О программе";
            this.menuItem2.Click += new System.EventHandler(this.menuItem2_Click);
            // 
            // textBox1
            // 
           
            this.textBox1.BackColor = Color.WhiteSmoke;
            this.textBox1.Location = new System.Drawing.Point(3, 86);
            this.textBox1.MaxLength = 3;
            this.textBox1.Name = "textBox1";
            this.textBox1.Size = new System.Drawing.Size(77, 21);
            this.textBox1.TabIndex = 0;
            this.textBox1.TextChanged += new System.EventHandler(this.textBox1_TextChanged);
            // 
            // label1
            // 
            this.label1.Location = new System.Drawing.Point(0, 20);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(234, 53);
            this.label1.Text = "Укажите время в секундах через которое будет производится отчистка памяти";
            this.label1.ParentChanged += new System.EventHandler(this.label1_ParentChanged);
            // 
            // checkBox1
            // 
            this.checkBox1.AutoCheck = false;
            this.checkBox1.Location = new System.Drawing.Point(3, 129);
            this.checkBox1.Name = "checkBox1";
            this.checkBox1.Size = new System.Drawing.Size(110, 29);
            this.checkBox1.TabIndex = 5;
            this.checkBox1.Text = "Автозапуск";
            this.checkBox1.CheckStateChanged += new System.EventHandler(this.checkBox1_CheckStateChanged);
            // 
            // label2
            // 
            this.label2.Location = new System.Drawing.Point(86, 88);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(42, 20);
            this.label2.Text = "сек.";
            this.label2.ParentChanged += new System.EventHandler(this.label2_ParentChanged);
            // 
            // manilaButton1
            // 
            this.manilaButton1.ButtonText = "Запустить службу";
            this.manilaButton1.Location = new System.Drawing.Point(50, 178);
            this.manilaButton1.Name = "manilaButton1";
            this.manilaButton1.Size = new System.Drawing.Size(141, 37);
            this.manilaButton1.TabIndex = 12;
            this.manilaButton1.Text = "Запустить службу";
            this.manilaButton1.Click += new System.EventHandler(this.manilaButton1_Click);
            // 
            // manilaButton2
            // 
            this.manilaButton2.ButtonText = "Остановить службу";
            this.manilaButton2.Location = new System.Drawing.Point(50, 228);
            this.manilaButton2.Name = "manilaButton2";
            this.manilaButton2.Size = new System.Drawing.Size(141, 37);
            this.manilaButton2.TabIndex = 15;
            this.manilaButton2.Text = "manilaButton2";
            this.manilaButton2.Click += new System.EventHandler(this.manilaButton2_Click);
            // 
            // manilaButton3
            // 
            this.manilaButton3.ButtonText = "";
            this.manilaButton3.Location = new System.Drawing.Point(120, 129);
            this.manilaButton3.Name = "manilaButton3";
            this.manilaButton3.Size = new System.Drawing.Size(114, 29);
            this.manilaButton3.TabIndex = 16;
            this.manilaButton3.Text = "manilaButton3";
            this.manilaButton3.Click += new System.EventHandler(this.manilaButton3_Click);
            // 
            // manilaButton4
            // 
            this.manilaButton4.ButtonText = "Применить";
            this.manilaButton4.Location = new System.Drawing.Point(120, 80);
            this.manilaButton4.Name = "manilaButton4";
            this.manilaButton4.Size = new System.Drawing.Size(114, 29);
            this.manilaButton4.TabIndex = 17;
            this.manilaButton4.Text = "manilaButton4";
            this.manilaButton4.Click += new System.EventHandler(this.manilaButton4_Click);
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.AutoScroll = true;
            this.BackColor = Color.FromArgb(230,230,230);
            this.ClientSize = new System.Drawing.Size(240, 268);
            this.Controls.Add(this.manilaButton4);
            this.Controls.Add(this.manilaButton3);
            this.Controls.Add(this.manilaButton2);
            this.Controls.Add(this.manilaButton1);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.checkBox1);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.textBox1);
            this.Menu = this.mainMenu1;
            this.Name = "Form1";
            this.Text = "RAM Cleaner";
            this.Load += new System.EventHandler(this.Form1_Load);
            this.ResumeLayout(false);

        }
    }
}
