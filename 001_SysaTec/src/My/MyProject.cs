using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.ApplicationServices;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic.Devices;

namespace SysaTec.My
{
    /// <summary>
    /// The My namespace that the Visual Basic compiler made for the original: the application, the
    /// computer and the forms' default instances. The default instances are shared by all threads,
    /// since worker threads reach the main form through them.
    /// </summary>
    [StandardModule]
    [HideModuleName]
    internal static class MyProject
    {
        private static readonly MyApplication m_Application = new MyApplication();
        private static readonly Computer m_Computer = new Computer();
        private static readonly MyForms m_Forms = new MyForms();

        internal static MyApplication Application
        {
            get { return m_Application; }
        }

        internal static Computer Computer
        {
            get { return m_Computer; }
        }

        internal static MyForms Forms
        {
            get { return m_Forms; }
        }

        internal sealed class MyForms
        {
            private SOLMEREN_Deploy_Form m_SOLMEREN_Deploy_Form;
            private Global_Preferences m_Global_Preferences;
            private Schedule_Form m_Schedule_Form;
            private License m_License;
            private Import_Task_Form m_Import_Task_Form;
            private Task_Details_Form m_Task_Details_Form;

            // Forms whose default instance is being made: a use of it from its own constructor
            // (a panel's handler reaching the main window) fails instead of making another.
            private static readonly System.Collections.Generic.HashSet<Type> m_FormBeingCreated = new System.Collections.Generic.HashSet<Type>();

            // A default instance is made on first use and made anew once it has been closed.
            private static T Create__Instance__<T>(T Instance) where T : Form, new()
            {
                if (Instance == null || Instance.IsDisposed)
                {
                    if (!m_FormBeingCreated.Add(typeof(T)))
                    {
                        throw new InvalidOperationException("An error occurred creating the form. The form has a reference to itself in its constructor.");
                    }
                    try
                    {
                        return new T();
                    }
                    finally
                    {
                        m_FormBeingCreated.Remove(typeof(T));
                    }
                }
                return Instance;
            }

            public SOLMEREN_Deploy_Form SOLMEREN_Deploy_Form
            {
                get { m_SOLMEREN_Deploy_Form = Create__Instance__(m_SOLMEREN_Deploy_Form); return m_SOLMEREN_Deploy_Form; }
                set { m_SOLMEREN_Deploy_Form = value; }
            }

            public Global_Preferences Global_Preferences
            {
                get { m_Global_Preferences = Create__Instance__(m_Global_Preferences); return m_Global_Preferences; }
                set { m_Global_Preferences = value; }
            }

            public Schedule_Form Schedule_Form
            {
                get { m_Schedule_Form = Create__Instance__(m_Schedule_Form); return m_Schedule_Form; }
                set { m_Schedule_Form = value; }
            }

            public License License
            {
                get { m_License = Create__Instance__(m_License); return m_License; }
                set { m_License = value; }
            }

            public Import_Task_Form Import_Task_Form
            {
                get { m_Import_Task_Form = Create__Instance__(m_Import_Task_Form); return m_Import_Task_Form; }
                set { m_Import_Task_Form = value; }
            }

            public Task_Details_Form Task_Details_Form
            {
                get { m_Task_Details_Form = Create__Instance__(m_Task_Details_Form); return m_Task_Details_Form; }
                set { m_Task_Details_Form = value; }
            }
        }
    }

    /// <summary>
    /// The application framework start of the original: the splash screen shows while the main
    /// form is built, and the program ends when the main form closes.
    /// </summary>
    internal sealed class MyApplication : WindowsFormsApplicationBase
    {
        public MyApplication() : base(AuthenticationMode.Windows)
        {
            IsSingleInstance = false;
            EnableVisualStyles = true;
            SaveMySettingsOnExit = true;
            ShutdownStyle = ShutdownMode.AfterMainFormCloses;
        }

        [STAThread]
        internal static void Main(string[] Args)
        {
            // The unhandled-exception dialog that .NET Framework shows for an exception out of an
            // event handler (Ignore goes on, Abort ends the program); Mono has no such default.
            Application.ThreadException += (Sender, e) => { if (new ThreadExceptionDialog(e.Exception).ShowDialog() == DialogResult.Abort) Application.Exit(); };
            MyProject.Application.Run(Args);
        }

        protected override void OnCreateSplashScreen()
        {
            SplashScreen = new SplashScreen1();
        }

        protected override void OnCreateMainForm()
        {
            MainForm = MyProject.Forms.SOLMEREN_Deploy_Form;
        }
    }
}
