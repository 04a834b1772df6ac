/*
 * Makes the splash screen close on any click and, when it loads, replaces the designer title with
 * the application title, or with the assembly name without its extension when that title is empty.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.IO;

namespace SysaTec
{
    public partial class SplashScreen1
    {
        public SplashScreen1()
        {
            Click += new EventHandler(SplashScreen1_Click);
            Load += new EventHandler(SplashScreen1_Load);
            InitializeComponent();
        }

        private void SplashScreen1_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void SplashScreen1_Load(object sender, EventArgs e)
        {
            if (Operators.CompareString(My.MyProject.Application.Info.Title, "", true) != 0)
            {
                ApplicationTitle.Text = My.MyProject.Application.Info.Title;
            }
            else
            {
                // GetFileNameWithoutExtension drops the part after the last dot, so "Tool.exe"
                // would show as "Tool".
                ApplicationTitle.Text = Path.GetFileNameWithoutExtension(My.MyProject.Application.Info.AssemblyName);
            }
        }
    }
}
