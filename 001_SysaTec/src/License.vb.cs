/*
 * Event handlers for the License form: Cancel closes it, Shown brings it forward and gives it
 * focus, and ShowNewForm opens an empty MDI child with a numbered title. The Load and
 * DocumentCompleted handlers do nothing.
 */
using System;

namespace SysaTec
{
    public partial class License
    {
        private void ShowNewForm(object sender, EventArgs e)
        {
            // Create a new instance of the child form.
            System.Windows.Forms.Form ChildForm = new System.Windows.Forms.Form();
            // Make it a child of this MDI form before showing it.
            ChildForm.MdiParent = this;
            // checked makes an increment past int.MaxValue throw OverflowException instead of
            // wrapping; the first child is titled "Window 1".
            m_ChildFormNumber = checked(m_ChildFormNumber + 1);
            ChildForm.Text = "Window " + m_ChildFormNumber;

            ChildForm.Show();
        }

        private void Cancel_Button_Click(object sender, EventArgs e)
        {
            Close();
        }

        public string The_Client = "";

        private void WebBrowser1_DocumentCompleted(object sender, System.Windows.Forms.WebBrowserDocumentCompletedEventArgs e)
        {

        }

        private void License_Load(object sender, EventArgs e)
        {

        }

        private void Assign_Direct_Form_Shown(object sender, EventArgs e)
        {
            // Shown fires only on the first display, so this raises the form once as it opens.
            this.BringToFront();
            this.Focus();
        }
    }
}
