/*
 * Shows and edits the Vendors table of Asset_Dataset as a grid plus bound text boxes for name,
 * address, a key account contact and a tech contact. All of them share VendorsBindingSource, so
 * moving in the grid or the navigator changes the row every box shows. On Load, when
 * Module1.SQL_Data_OK is set, the control takes the VendorsTableAdapter of SOLMEREN_Deploy_Form
 * and fills the table. The refresh button fills it again, and the save button commits pending
 * edits and hands the whole dataset to that form's TableAdapterManager.UpdateAll. Finding, saving
 * column order and the Excel export are passed to Module1 and Save_Data. CA1416, the warning for
 * Windows-only APIs, is switched off for the file.
 */
#pragma warning disable CA1416

namespace SysaTec
{
    /// <summary>
    /// DesignerGenerated comes from the Visual Basic runtime, as do Interaction.MsgBox and the
    /// late-bound Conversions and Operators calls in the find handlers, so the project must
    /// reference Microsoft.VisualBasic.
    /// </summary>
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class Inventory_Vendors_Class : System.Windows.Forms.UserControl
    {
        /// <summary>
        /// Owns the components created with it in InitializeComponent, the binding source and the
        /// binding navigator, and Dispose releases them through it.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Disposes the owned components only when disposing is true, that is when called from
        /// Dispose() and not from a finalizer, where those objects may already have been collected.
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                // components stays null if InitializeComponent never ran, and the check keeps
                // Dispose from throwing then.
                if (disposing && components is object)
                {
                    components.Dispose();
                }
            }
            finally
            {
                // In finally so the base UserControl still releases its handle and child controls
                // when disposing the container throws.
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Status line docked at the bottom. Load clears it and may report a missing database, save
        /// writes "Data Saved", and refresh writes "Read Data" and then "Data Read OK".
        /// </summary>
        private System.Windows.Forms.Label _Status_Label;

        /// <summary>
        /// Each control is reached through an internal virtual property over a private field.
        /// Setters for controls that raise handled events unhook the old control and hook the new
        /// one, so replacing a control moves its handlers with it.
        /// </summary>
        internal virtual System.Windows.Forms.Label Status_Label
        {
            get
            {
                return _Status_Label;
            }

            // Synchronized makes the setter lock on this instance, so two threads assigning the
            // same property cannot interleave; getters take no lock.
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Status_Label = value;
            }
        }

        /// <summary>
        /// Group box for the tech contact; its five text boxes bind to TechContact,
        /// TechContactEMail, TechContactPhone, TechContactCellPhone and TechAccountIM.
        /// </summary>
        private System.Windows.Forms.GroupBox _GroupBox5;

        internal virtual System.Windows.Forms.GroupBox GroupBox5
        {
            get
            {
                return _GroupBox5;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox5 = value;
            }
        }

        /// <summary>
        /// Bound to the TechAccountIM column and shown in the Tech. Contact group as its IM
        /// address; the key account group uses KeyAccountIM instead.
        /// </summary>
        private System.Windows.Forms.TextBox _TechAccountIMTextBox;

        internal virtual System.Windows.Forms.TextBox TechAccountIMTextBox
        {
            get
            {
                return _TechAccountIMTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _TechAccountIMTextBox = value;
            }
        }

        private System.Windows.Forms.TextBox _TechContactCellPhoneTextBox;

        internal virtual System.Windows.Forms.TextBox TechContactCellPhoneTextBox
        {
            get
            {
                return _TechContactCellPhoneTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _TechContactCellPhoneTextBox = value;
            }
        }

        private System.Windows.Forms.TextBox _TechContactPhoneTextBox;

        internal virtual System.Windows.Forms.TextBox TechContactPhoneTextBox
        {
            get
            {
                return _TechContactPhoneTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _TechContactPhoneTextBox = value;
            }
        }

        private System.Windows.Forms.TextBox _TechContactEMailTextBox;

        internal virtual System.Windows.Forms.TextBox TechContactEMailTextBox
        {
            get
            {
                return _TechContactEMailTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _TechContactEMailTextBox = value;
            }
        }

        private System.Windows.Forms.TextBox _TechContactTextBox;

        internal virtual System.Windows.Forms.TextBox TechContactTextBox
        {
            get
            {
                return _TechContactTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _TechContactTextBox = value;
            }
        }

        /// <summary>
        /// Group box for the key account contact, at the same height and size as GroupBox5 and to
        /// its left; its boxes bind to the KeyAccount* columns.
        /// </summary>
        private System.Windows.Forms.GroupBox _GroupBox4;

        internal virtual System.Windows.Forms.GroupBox GroupBox4
        {
            get
            {
                return _GroupBox4;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox4 = value;
            }
        }

        private System.Windows.Forms.TextBox _KeyAccountCellPhoneTextBox;

        internal virtual System.Windows.Forms.TextBox KeyAccountCellPhoneTextBox
        {
            get
            {
                return _KeyAccountCellPhoneTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _KeyAccountCellPhoneTextBox = value;
            }
        }

        private System.Windows.Forms.TextBox _KeyAccountIMTextBox;

        internal virtual System.Windows.Forms.TextBox KeyAccountIMTextBox
        {
            get
            {
                return _KeyAccountIMTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _KeyAccountIMTextBox = value;
            }
        }

        private System.Windows.Forms.TextBox _KeyAccountPhoneTextBox;

        internal virtual System.Windows.Forms.TextBox KeyAccountPhoneTextBox
        {
            get
            {
                return _KeyAccountPhoneTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _KeyAccountPhoneTextBox = value;
            }
        }

        private System.Windows.Forms.TextBox _KeyAccountEMailTextBox;

        internal virtual System.Windows.Forms.TextBox KeyAccountEMailTextBox
        {
            get
            {
                return _KeyAccountEMailTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _KeyAccountEMailTextBox = value;
            }
        }

        private System.Windows.Forms.TextBox _KeyAccountTextBox;

        internal virtual System.Windows.Forms.TextBox KeyAccountTextBox
        {
            get
            {
                return _KeyAccountTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _KeyAccountTextBox = value;
            }
        }

        /// <summary>
        /// Navigator that drives VendorsBindingSource: its first, previous, next, last, position,
        /// count, add and delete items are assigned to it in InitializeComponent. It also carries
        /// the find box, the find buttons, save and refresh, which have handlers of their own.
        /// </summary>
        private System.Windows.Forms.BindingNavigator _BindingNavigator1;

        internal virtual System.Windows.Forms.BindingNavigator BindingNavigator1
        {
            get
            {
                return _BindingNavigator1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _BindingNavigator1 = value;
            }
        }

        /// <summary>
        /// Click handlers run in the order they were attached. The lambda added before
        /// BindingNavigator1.AddNewItem is assigned runs before the navigator's own add, and the
        /// one added after runs after it, so that order must stay when the designer code is edited.
        /// </summary>
        private System.Windows.Forms.ToolStripButton _BindingNavigatorAddNewItem;

        internal virtual System.Windows.Forms.ToolStripButton BindingNavigatorAddNewItem
        {
            get
            {
                return _BindingNavigatorAddNewItem;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _BindingNavigatorAddNewItem = value;
            }
        }

        /// <summary>
        /// The navigator fills {0} with the row count of VendorsBindingSource, so a table of 12
        /// vendors shows "of 12".
        /// </summary>
        private System.Windows.Forms.ToolStripLabel _BindingNavigatorCountItem;

        internal virtual System.Windows.Forms.ToolStripLabel BindingNavigatorCountItem
        {
            get
            {
                return _BindingNavigatorCountItem;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _BindingNavigatorCountItem = value;
            }
        }

        /// <summary>
        /// Delete removes the current row from the binding source and the DataTable only; the
        /// database sees the deletion when save runs UpdateAll.
        /// </summary>
        private System.Windows.Forms.ToolStripButton _BindingNavigatorDeleteItem;

        internal virtual System.Windows.Forms.ToolStripButton BindingNavigatorDeleteItem
        {
            get
            {
                return _BindingNavigatorDeleteItem;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _BindingNavigatorDeleteItem = value;
            }
        }

        private System.Windows.Forms.ToolStripButton _BindingNavigatorMoveFirstItem;

        internal virtual System.Windows.Forms.ToolStripButton BindingNavigatorMoveFirstItem
        {
            get
            {
                return _BindingNavigatorMoveFirstItem;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _BindingNavigatorMoveFirstItem = value;
            }
        }

        private System.Windows.Forms.ToolStripButton _BindingNavigatorMovePreviousItem;

        internal virtual System.Windows.Forms.ToolStripButton BindingNavigatorMovePreviousItem
        {
            get
            {
                return _BindingNavigatorMovePreviousItem;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _BindingNavigatorMovePreviousItem = value;
            }
        }

        private System.Windows.Forms.ToolStripSeparator _BindingNavigatorSeparator;

        internal virtual System.Windows.Forms.ToolStripSeparator BindingNavigatorSeparator
        {
            get
            {
                return _BindingNavigatorSeparator;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _BindingNavigatorSeparator = value;
            }
        }

        /// <summary>
        /// Shows the current position counting from 1 and moves the binding source when a number is
        /// typed. Its width is held fixed in InitializeComponent.
        /// </summary>
        private System.Windows.Forms.ToolStripTextBox _BindingNavigatorPositionItem;

        internal virtual System.Windows.Forms.ToolStripTextBox BindingNavigatorPositionItem
        {
            get
            {
                return _BindingNavigatorPositionItem;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _BindingNavigatorPositionItem = value;
            }
        }

        private System.Windows.Forms.ToolStripSeparator _BindingNavigatorSeparator1;

        internal virtual System.Windows.Forms.ToolStripSeparator BindingNavigatorSeparator1
        {
            get
            {
                return _BindingNavigatorSeparator1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _BindingNavigatorSeparator1 = value;
            }
        }

        private System.Windows.Forms.ToolStripButton _BindingNavigatorMoveNextItem;

        internal virtual System.Windows.Forms.ToolStripButton BindingNavigatorMoveNextItem
        {
            get
            {
                return _BindingNavigatorMoveNextItem;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _BindingNavigatorMoveNextItem = value;
            }
        }

        private System.Windows.Forms.ToolStripButton _BindingNavigatorMoveLastItem;

        internal virtual System.Windows.Forms.ToolStripButton BindingNavigatorMoveLastItem
        {
            get
            {
                return _BindingNavigatorMoveLastItem;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _BindingNavigatorMoveLastItem = value;
            }
        }

        private System.Windows.Forms.ToolStripSeparator _BindingNavigatorSeparator2;

        internal virtual System.Windows.Forms.ToolStripSeparator BindingNavigatorSeparator2
        {
            get
            {
                return _BindingNavigatorSeparator2;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _BindingNavigatorSeparator2 = value;
            }
        }

        private System.Windows.Forms.ToolStripLabel _ToolStripLabel2;

        internal virtual System.Windows.Forms.ToolStripLabel ToolStripLabel2
        {
            get
            {
                return _ToolStripLabel2;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripLabel2 = value;
            }
        }

        /// <summary>
        /// Find box. Every change of its text starts a new search from row 0 and resets both find
        /// buttons.
        /// </summary>
        private System.Windows.Forms.ToolStripTextBox _Find_Vendors_ToolStripTextBox;

        internal virtual System.Windows.Forms.ToolStripTextBox Find_Vendors_ToolStripTextBox
        {
            get
            {
                return _Find_Vendors_ToolStripTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                // A new delegate is built on each set; -= still removes the one added on an
                // earlier set, because delegates compare equal by target and method.
                System.EventHandler textChangedHandler;
                textChangedHandler = Vendorss_Find_ToolStripTextBox_TextChanged;
                // The field is null on the first assignment from InitializeComponent, so there is
                // nothing to unhook then.
                if (_Find_Vendors_ToolStripTextBox is object)
                {
                    _Find_Vendors_ToolStripTextBox.TextChanged -= textChangedHandler;
                }

                _Find_Vendors_ToolStripTextBox = value;
                // Assigning null leaves the field empty and hooks nothing.
                if (_Find_Vendors_ToolStripTextBox is object)
                {
                    _Find_Vendors_ToolStripTextBox.TextChanged += textChangedHandler;
                }
            }
        }

        /// <summary>
        /// Starts disabled in the designer and is enabled by the find handlers after a search.
        /// </summary>
        private System.Windows.Forms.ToolStripButton _Find_Prev_Vendors_ToolStripButton;

        internal virtual System.Windows.Forms.ToolStripButton Find_Prev_Vendors_ToolStripButton
        {
            get
            {
                return _Find_Prev_Vendors_ToolStripButton;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                // Clicks on this button run Find_Next_Vendors_ToolStripButton_Click_1, which
                // searches from the grid's Tag minus 1 with false as the last argument.
                System.EventHandler clickHandler;
                clickHandler = Find_Next_Vendors_ToolStripButton_Click_1;
                if (_Find_Prev_Vendors_ToolStripButton is object)
                {
                    _Find_Prev_Vendors_ToolStripButton.Click -= clickHandler;
                }

                _Find_Prev_Vendors_ToolStripButton = value;
                if (_Find_Prev_Vendors_ToolStripButton is object)
                {
                    _Find_Prev_Vendors_ToolStripButton.Click += clickHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStripButton _Find_Next_Vendors_ToolStripButton;

        internal virtual System.Windows.Forms.ToolStripButton Find_Next_Vendors_ToolStripButton
        {
            get
            {
                return _Find_Next_Vendors_ToolStripButton;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                // Clicks on this button run Find_Prev_Vendors_ToolStripButton_Click_1, which
                // searches from the grid's Tag plus 1 with true as the last argument.
                System.EventHandler clickHandler;
                clickHandler = Find_Prev_Vendors_ToolStripButton_Click_1;
                if (_Find_Next_Vendors_ToolStripButton is object)
                {
                    _Find_Next_Vendors_ToolStripButton.Click -= clickHandler;
                }

                _Find_Next_Vendors_ToolStripButton = value;
                if (_Find_Next_Vendors_ToolStripButton is object)
                {
                    _Find_Next_Vendors_ToolStripButton.Click += clickHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator12;

        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator12
        {
            get
            {
                return _ToolStripSeparator12;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator12 = value;
            }
        }

        /// <summary>
        /// Tool strip button with the tooltip "Save Data"; its click runs ToolStripButton3_Click.
        /// </summary>
        private System.Windows.Forms.ToolStripButton _ToolStripButton3;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton3
        {
            get
            {
                return _ToolStripButton3;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                // Hooked in the setter, so the click is handled once InitializeComponent has
                // assigned the button.
                System.EventHandler clickHandler;
                clickHandler = ToolStripButton3_Click;
                if (_ToolStripButton3 is object)
                {
                    _ToolStripButton3.Click -= clickHandler;
                }

                _ToolStripButton3 = value;
                if (_ToolStripButton3 is object)
                {
                    _ToolStripButton3.Click += clickHandler;
                }
            }
        }

        private System.Windows.Forms.ToolStripSeparator _ToolStripSeparator40;

        internal virtual System.Windows.Forms.ToolStripSeparator ToolStripSeparator40
        {
            get
            {
                return _ToolStripSeparator40;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator40 = value;
            }
        }

        /// <summary>
        /// Refresh button, "Refresh from DB"; its click runs ToolStripButton10_Click, which reloads
        /// the table.
        /// </summary>
        private System.Windows.Forms.ToolStripButton _ToolStripButton10;

        internal virtual System.Windows.Forms.ToolStripButton ToolStripButton10
        {
            get
            {
                return _ToolStripButton10;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler clickHandler;
                clickHandler = ToolStripButton10_Click;
                if (_ToolStripButton10 is object)
                {
                    _ToolStripButton10.Click -= clickHandler;
                }

                _ToolStripButton10 = value;
                if (_ToolStripButton10 is object)
                {
                    _ToolStripButton10.Click += clickHandler;
                }
            }
        }

        /// <summary>
        /// Hidden 14-pixel box. InitializeComponent adds no data binding to it, so it follows no
        /// column of the current row; the grid's Vendors_ID column is hidden too.
        /// </summary>
        private System.Windows.Forms.TextBox _Vendors_IDTextBox;

        internal virtual System.Windows.Forms.TextBox Vendors_IDTextBox
        {
            get
            {
                return _Vendors_IDTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Vendors_IDTextBox = value;
            }
        }

        /// <summary>
        /// Bound to VendorName, which the grid's frozen first column also shows; both edit the same
        /// row through VendorsBindingSource.
        /// </summary>
        private System.Windows.Forms.TextBox _VendorNameTextBox;

        internal virtual System.Windows.Forms.TextBox VendorNameTextBox
        {
            get
            {
                return _VendorNameTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _VendorNameTextBox = value;
            }
        }

        private System.Windows.Forms.TextBox _StreetTextBox;

        internal virtual System.Windows.Forms.TextBox StreetTextBox
        {
            get
            {
                return _StreetTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _StreetTextBox = value;
            }
        }

        private System.Windows.Forms.TextBox _StateTextBox;

        internal virtual System.Windows.Forms.TextBox StateTextBox
        {
            get
            {
                return _StateTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _StateTextBox = value;
            }
        }

        private System.Windows.Forms.TextBox _CityTextBox;

        internal virtual System.Windows.Forms.TextBox CityTextBox
        {
            get
            {
                return _CityTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _CityTextBox = value;
            }
        }

        private System.Windows.Forms.TextBox _ZipTextBox;

        internal virtual System.Windows.Forms.TextBox ZipTextBox
        {
            get
            {
                return _ZipTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ZipTextBox = value;
            }
        }

        private System.Windows.Forms.TextBox _CountryTextBox;

        internal virtual System.Windows.Forms.TextBox CountryTextBox
        {
            get
            {
                return _CountryTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _CountryTextBox = value;
            }
        }

        private System.Windows.Forms.TextBox _WebPageTextBox;

        internal virtual System.Windows.Forms.TextBox WebPageTextBox
        {
            get
            {
                return _WebPageTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _WebPageTextBox = value;
            }
        }

        private System.Windows.Forms.TextBox _OfficePhoneTextBox;

        internal virtual System.Windows.Forms.TextBox OfficePhoneTextBox
        {
            get
            {
                return _OfficePhoneTextBox;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _OfficePhoneTextBox = value;
            }
        }

        /// <summary>
        /// Created as Inventory_DataGridView and held as a DataGridView. AutoGenerateColumns is
        /// false, so a column added to the table appears in the grid only after a column object for
        /// it is added in InitializeComponent.
        /// </summary>
        private System.Windows.Forms.DataGridView _The_DataGridView;

        internal virtual System.Windows.Forms.DataGridView The_DataGridView
        {
            get
            {
                return _The_DataGridView;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                // Two handlers: column reordering is saved to the user settings, and each paint
                // moves the Excel button back over the header corner.
                System.Windows.Forms.DataGridViewColumnEventHandler columnDisplayIndexChangedHandler;
                columnDisplayIndexChangedHandler = VendorsDatagridView_ColumnDisplayIndexChanged;
                System.Windows.Forms.PaintEventHandler paintHandler;
                paintHandler = The_DataGridView_Paint;
                // Both handlers are removed from the old grid before the field changes, so a
                // replaced grid no longer writes settings or moves the button.
                if (_The_DataGridView is object)
                {
                    _The_DataGridView.ColumnDisplayIndexChanged -= columnDisplayIndexChangedHandler;
                    _The_DataGridView.Paint -= paintHandler;
                }

                _The_DataGridView = value;
                if (_The_DataGridView is object)
                {
                    _The_DataGridView.ColumnDisplayIndexChanged += columnDisplayIndexChangedHandler;
                    _The_DataGridView.Paint += paintHandler;
                }
            }
        }

        /// <summary>
        /// DataMember "Vendors" over Asset_Dataset. The grid, every bound text box and the
        /// navigator share its current row. Save calls its EndEdit and ResetBindings.
        /// </summary>
        private System.Windows.Forms.BindingSource _VendorsBindingSource;

        internal virtual System.Windows.Forms.BindingSource VendorsBindingSource
        {
            get
            {
                return _VendorsBindingSource;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _VendorsBindingSource = value;
            }
        }

        /// <summary>
        /// Typed dataset created in InitializeComponent with schema serialization IncludeSchema.
        /// Fill loads its Vendors table, and save passes the whole dataset to UpdateAll.
        /// </summary>
        private Asset_Dataset _Asset_Dataset;

        internal virtual Asset_Dataset Asset_Dataset
        {
            get
            {
                return _Asset_Dataset;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Asset_Dataset = value;
            }
        }

        /// <summary>
        /// Starts as the adapter created in InitializeComponent with ClearBeforeFill true, so each
        /// Fill empties the Vendors table before loading it. Load replaces it with the deploy
        /// form's adapter when SQL_Data_OK is set.
        /// </summary>
        private SysaTec.Asset_DatasetTableAdapters.VendorsTableAdapter _VendorsTableAdapter;

        internal virtual SysaTec.Asset_DatasetTableAdapters.VendorsTableAdapter VendorsTableAdapter
        {
            get
            {
                return _VendorsTableAdapter;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _VendorsTableAdapter = value;
            }
        }

        /// <summary>
        /// Frozen, so the vendor name stays in view while the other columns scroll sideways.
        /// </summary>
        private System.Windows.Forms.DataGridViewTextBoxColumn _VendorNameDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn VendorNameDataGridViewTextBoxColumn
        {
            get
            {
                return _VendorNameDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _VendorNameDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _StreetDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn StreetDataGridViewTextBoxColumn
        {
            get
            {
                return _StreetDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _StreetDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _StateDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn StateDataGridViewTextBoxColumn
        {
            get
            {
                return _StateDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _StateDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _CityDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn CityDataGridViewTextBoxColumn
        {
            get
            {
                return _CityDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _CityDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _ZipDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn ZipDataGridViewTextBoxColumn
        {
            get
            {
                return _ZipDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ZipDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _CountryDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn CountryDataGridViewTextBoxColumn
        {
            get
            {
                return _CountryDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _CountryDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _WebPageDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn WebPageDataGridViewTextBoxColumn
        {
            get
            {
                return _WebPageDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _WebPageDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _OfficePhoneDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn OfficePhoneDataGridViewTextBoxColumn
        {
            get
            {
                return _OfficePhoneDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _OfficePhoneDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _KeyAccountDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn KeyAccountDataGridViewTextBoxColumn
        {
            get
            {
                return _KeyAccountDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _KeyAccountDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _KeyAccountEMailDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn KeyAccountEMailDataGridViewTextBoxColumn
        {
            get
            {
                return _KeyAccountEMailDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _KeyAccountEMailDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _KeyAccountPhoneDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn KeyAccountPhoneDataGridViewTextBoxColumn
        {
            get
            {
                return _KeyAccountPhoneDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _KeyAccountPhoneDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _KeyAccountCellPhoneDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn KeyAccountCellPhoneDataGridViewTextBoxColumn
        {
            get
            {
                return _KeyAccountCellPhoneDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _KeyAccountCellPhoneDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _KeyAccountIMDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn KeyAccountIMDataGridViewTextBoxColumn
        {
            get
            {
                return _KeyAccountIMDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _KeyAccountIMDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _TechContactDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn TechContactDataGridViewTextBoxColumn
        {
            get
            {
                return _TechContactDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _TechContactDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _TechContactEMailDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn TechContactEMailDataGridViewTextBoxColumn
        {
            get
            {
                return _TechContactEMailDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _TechContactEMailDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _TechContactPhoneDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn TechContactPhoneDataGridViewTextBoxColumn
        {
            get
            {
                return _TechContactPhoneDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _TechContactPhoneDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _TechContactCellPhoneDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn TechContactCellPhoneDataGridViewTextBoxColumn
        {
            get
            {
                return _TechContactCellPhoneDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _TechContactCellPhoneDataGridViewTextBoxColumn = value;
            }
        }

        private System.Windows.Forms.DataGridViewTextBoxColumn _TechAccountIMDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn TechAccountIMDataGridViewTextBoxColumn
        {
            get
            {
                return _TechAccountIMDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _TechAccountIMDataGridViewTextBoxColumn = value;
            }
        }

        /// <summary>
        /// Bound to Vendors_ID, read-only and hidden: it keeps the key with the row without letting
        /// it be edited in the grid.
        /// </summary>
        private System.Windows.Forms.DataGridViewTextBoxColumn _VendorsIDDataGridViewTextBoxColumn;

        internal virtual System.Windows.Forms.DataGridViewTextBoxColumn VendorsIDDataGridViewTextBoxColumn
        {
            get
            {
                return _VendorsIDDataGridViewTextBoxColumn;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _VendorsIDDataGridViewTextBoxColumn = value;
            }
        }

        /// <summary>
        /// Small button laid over the grid's top-left header cell; its click exports the grid.
        /// </summary>
        private System.Windows.Forms.Button _Excel_Button;

        internal virtual System.Windows.Forms.Button Excel_Button
        {
            get
            {
                return _Excel_Button;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler clickHandler;
                // Clicks run ToolStripButton41_Click_1, which passes the grid to
                // Module1.Export_DatagridView_Excel.
                clickHandler = ToolStripButton41_Click_1;
                if (_Excel_Button is object)
                {
                    _Excel_Button.Click -= clickHandler;
                }

                _Excel_Button = value;
                if (_Excel_Button is object)
                {
                    _Excel_Button.Click += clickHandler;
                }
            }
        }

        // NOTE: The following procedure is required by the control Designer
        // It can be modified using the control Designer.  
        // Do not modify it using the code editor.

        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            var resources = new System.ComponentModel.ComponentResourceManager(typeof(Inventory_Vendors_Class));
            var DataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            Status_Label = new System.Windows.Forms.Label();
            GroupBox5 = new System.Windows.Forms.GroupBox();
            TechAccountIMTextBox = new System.Windows.Forms.TextBox();
            VendorsBindingSource = new System.Windows.Forms.BindingSource(components);
            Asset_Dataset = new Asset_Dataset();
            TechContactCellPhoneTextBox = new System.Windows.Forms.TextBox();
            TechContactPhoneTextBox = new System.Windows.Forms.TextBox();
            TechContactEMailTextBox = new System.Windows.Forms.TextBox();
            TechContactTextBox = new System.Windows.Forms.TextBox();
            GroupBox4 = new System.Windows.Forms.GroupBox();
            KeyAccountCellPhoneTextBox = new System.Windows.Forms.TextBox();
            KeyAccountIMTextBox = new System.Windows.Forms.TextBox();
            KeyAccountPhoneTextBox = new System.Windows.Forms.TextBox();
            KeyAccountEMailTextBox = new System.Windows.Forms.TextBox();
            KeyAccountTextBox = new System.Windows.Forms.TextBox();
            BindingNavigator1 = new System.Windows.Forms.BindingNavigator(components);
            BindingNavigatorAddNewItem = new System.Windows.Forms.ToolStripButton();
            BindingNavigatorCountItem = new System.Windows.Forms.ToolStripLabel();
            BindingNavigatorDeleteItem = new System.Windows.Forms.ToolStripButton();
            BindingNavigatorMoveFirstItem = new System.Windows.Forms.ToolStripButton();
            BindingNavigatorMovePreviousItem = new System.Windows.Forms.ToolStripButton();
            BindingNavigatorSeparator = new System.Windows.Forms.ToolStripSeparator();
            BindingNavigatorPositionItem = new System.Windows.Forms.ToolStripTextBox();
            BindingNavigatorSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            BindingNavigatorMoveNextItem = new System.Windows.Forms.ToolStripButton();
            BindingNavigatorMoveLastItem = new System.Windows.Forms.ToolStripButton();
            BindingNavigatorSeparator2 = new System.Windows.Forms.ToolStripSeparator();
            ToolStripLabel2 = new System.Windows.Forms.ToolStripLabel();
            Find_Vendors_ToolStripTextBox = new System.Windows.Forms.ToolStripTextBox();
            Find_Prev_Vendors_ToolStripButton = new System.Windows.Forms.ToolStripButton();
            Find_Next_Vendors_ToolStripButton = new System.Windows.Forms.ToolStripButton();
            ToolStripSeparator12 = new System.Windows.Forms.ToolStripSeparator();
            ToolStripButton3 = new System.Windows.Forms.ToolStripButton();
            ToolStripSeparator40 = new System.Windows.Forms.ToolStripSeparator();
            ToolStripButton10 = new System.Windows.Forms.ToolStripButton();
            Vendors_IDTextBox = new System.Windows.Forms.TextBox();
            VendorNameTextBox = new System.Windows.Forms.TextBox();
            StreetTextBox = new System.Windows.Forms.TextBox();
            StateTextBox = new System.Windows.Forms.TextBox();
            CityTextBox = new System.Windows.Forms.TextBox();
            ZipTextBox = new System.Windows.Forms.TextBox();
            CountryTextBox = new System.Windows.Forms.TextBox();
            WebPageTextBox = new System.Windows.Forms.TextBox();
            OfficePhoneTextBox = new System.Windows.Forms.TextBox();
            The_DataGridView = new Inventory_DataGridView();
            VendorNameDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            StreetDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            StateDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            CityDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            ZipDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            CountryDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            WebPageDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            OfficePhoneDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            KeyAccountDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            KeyAccountEMailDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            KeyAccountPhoneDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            KeyAccountCellPhoneDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            KeyAccountIMDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            TechContactDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            TechContactEMailDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            TechContactPhoneDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            TechContactCellPhoneDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            TechAccountIMDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            VendorsIDDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn();
            VendorsTableAdapter = new SysaTec.Asset_DatasetTableAdapters.VendorsTableAdapter();
            Excel_Button = new System.Windows.Forms.Button();
            var TechContactPhoneLabel = new System.Windows.Forms.Label();
            var TechAccountIMLabel = new System.Windows.Forms.Label();
            var TechContactCellPhoneLabel = new System.Windows.Forms.Label();
            var TechContactEMailLabel = new System.Windows.Forms.Label();
            var TechContactLabel = new System.Windows.Forms.Label();
            var KeyAccountIMLabel = new System.Windows.Forms.Label();
            var KeyAccountCellPhoneLabel = new System.Windows.Forms.Label();
            var KeyAccountPhoneLabel = new System.Windows.Forms.Label();
            var KeyAccountEMailLabel = new System.Windows.Forms.Label();
            var KeyAccountLabel = new System.Windows.Forms.Label();
            var VendorNameLabel = new System.Windows.Forms.Label();
            var StreetLabel = new System.Windows.Forms.Label();
            var StateLabel = new System.Windows.Forms.Label();
            var CityLabel = new System.Windows.Forms.Label();
            var ZipLabel = new System.Windows.Forms.Label();
            var CountryLabel = new System.Windows.Forms.Label();
            var WebPageLabel = new System.Windows.Forms.Label();
            var OfficePhoneLabel = new System.Windows.Forms.Label();
            GroupBox5.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)VendorsBindingSource).BeginInit();
            ((System.ComponentModel.ISupportInitialize)Asset_Dataset).BeginInit();
            GroupBox4.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)BindingNavigator1).BeginInit();
            BindingNavigator1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)The_DataGridView).BeginInit();
            SuspendLayout();
            // 
            // TechContactPhoneLabel
            // 
            TechContactPhoneLabel.AutoSize = true;
            TechContactPhoneLabel.Location = new System.Drawing.Point(4, 66);
            TechContactPhoneLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            TechContactPhoneLabel.Name = "TechContactPhoneLabel";
            TechContactPhoneLabel.Size = new System.Drawing.Size(41, 13);
            TechContactPhoneLabel.TabIndex = 73;
            TechContactPhoneLabel.Text = "Phone:";
            // 
            // TechAccountIMLabel
            // 
            TechAccountIMLabel.AutoSize = true;
            TechAccountIMLabel.Location = new System.Drawing.Point(4, 111);
            TechAccountIMLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            TechAccountIMLabel.Name = "TechAccountIMLabel";
            TechAccountIMLabel.Size = new System.Drawing.Size(63, 13);
            TechAccountIMLabel.TabIndex = 77;
            TechAccountIMLabel.Text = "IM Address:";
            // 
            // TechContactCellPhoneLabel
            // 
            TechContactCellPhoneLabel.AutoSize = true;
            TechContactCellPhoneLabel.Location = new System.Drawing.Point(4, 89);
            TechContactCellPhoneLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            TechContactCellPhoneLabel.Name = "TechContactCellPhoneLabel";
            TechContactCellPhoneLabel.Size = new System.Drawing.Size(61, 13);
            TechContactCellPhoneLabel.TabIndex = 75;
            TechContactCellPhoneLabel.Text = "Cell Phone:";
            // 
            // TechContactEMailLabel
            // 
            TechContactEMailLabel.AutoSize = true;
            TechContactEMailLabel.Location = new System.Drawing.Point(4, 43);
            TechContactEMailLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            TechContactEMailLabel.Name = "TechContactEMailLabel";
            TechContactEMailLabel.Size = new System.Drawing.Size(39, 13);
            TechContactEMailLabel.TabIndex = 71;
            TechContactEMailLabel.Text = "E-Mail:";
            // 
            // TechContactLabel
            // 
            TechContactLabel.AutoSize = true;
            TechContactLabel.Location = new System.Drawing.Point(4, 21);
            TechContactLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            TechContactLabel.Name = "TechContactLabel";
            TechContactLabel.Size = new System.Drawing.Size(38, 13);
            TechContactLabel.TabIndex = 69;
            TechContactLabel.Text = "Name:";
            // 
            // KeyAccountIMLabel
            // 
            KeyAccountIMLabel.AutoSize = true;
            KeyAccountIMLabel.Location = new System.Drawing.Point(4, 111);
            KeyAccountIMLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            KeyAccountIMLabel.Name = "KeyAccountIMLabel";
            KeyAccountIMLabel.Size = new System.Drawing.Size(63, 13);
            KeyAccountIMLabel.TabIndex = 67;
            KeyAccountIMLabel.Text = "IM Address:";
            // 
            // KeyAccountCellPhoneLabel
            // 
            KeyAccountCellPhoneLabel.AutoSize = true;
            KeyAccountCellPhoneLabel.Location = new System.Drawing.Point(4, 89);
            KeyAccountCellPhoneLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            KeyAccountCellPhoneLabel.Name = "KeyAccountCellPhoneLabel";
            KeyAccountCellPhoneLabel.Size = new System.Drawing.Size(61, 13);
            KeyAccountCellPhoneLabel.TabIndex = 65;
            KeyAccountCellPhoneLabel.Text = "Cell Phone:";
            // 
            // KeyAccountPhoneLabel
            // 
            KeyAccountPhoneLabel.AutoSize = true;
            KeyAccountPhoneLabel.Location = new System.Drawing.Point(4, 66);
            KeyAccountPhoneLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            KeyAccountPhoneLabel.Name = "KeyAccountPhoneLabel";
            KeyAccountPhoneLabel.Size = new System.Drawing.Size(41, 13);
            KeyAccountPhoneLabel.TabIndex = 63;
            KeyAccountPhoneLabel.Text = "Phone:";
            // 
            // KeyAccountEMailLabel
            // 
            KeyAccountEMailLabel.AutoSize = true;
            KeyAccountEMailLabel.Location = new System.Drawing.Point(4, 43);
            KeyAccountEMailLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            KeyAccountEMailLabel.Name = "KeyAccountEMailLabel";
            KeyAccountEMailLabel.Size = new System.Drawing.Size(39, 13);
            KeyAccountEMailLabel.TabIndex = 61;
            KeyAccountEMailLabel.Text = "E-Mail:";
            // 
            // KeyAccountLabel
            // 
            KeyAccountLabel.AutoSize = true;
            KeyAccountLabel.Location = new System.Drawing.Point(4, 21);
            KeyAccountLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            KeyAccountLabel.Name = "KeyAccountLabel";
            KeyAccountLabel.Size = new System.Drawing.Size(38, 13);
            KeyAccountLabel.TabIndex = 59;
            KeyAccountLabel.Text = "Name:";
            // 
            // VendorNameLabel
            // 
            VendorNameLabel.AutoSize = true;
            VendorNameLabel.Location = new System.Drawing.Point(1, 40);
            VendorNameLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            VendorNameLabel.Name = "VendorNameLabel";
            VendorNameLabel.Size = new System.Drawing.Size(38, 13);
            VendorNameLabel.TabIndex = 145;
            VendorNameLabel.Text = "Name:";
            // 
            // StreetLabel
            // 
            StreetLabel.AutoSize = true;
            StreetLabel.Location = new System.Drawing.Point(1, 63);
            StreetLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            StreetLabel.Name = "StreetLabel";
            StreetLabel.Size = new System.Drawing.Size(38, 13);
            StreetLabel.TabIndex = 146;
            StreetLabel.Text = "Street:";
            // 
            // StateLabel
            // 
            StateLabel.AutoSize = true;
            StateLabel.Location = new System.Drawing.Point(1, 85);
            StateLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            StateLabel.Name = "StateLabel";
            StateLabel.Size = new System.Drawing.Size(35, 13);
            StateLabel.TabIndex = 147;
            StateLabel.Text = "State:";
            // 
            // CityLabel
            // 
            CityLabel.AutoSize = true;
            CityLabel.Location = new System.Drawing.Point(1, 108);
            CityLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            CityLabel.Name = "CityLabel";
            CityLabel.Size = new System.Drawing.Size(27, 13);
            CityLabel.TabIndex = 148;
            CityLabel.Text = "City:";
            // 
            // ZipLabel
            // 
            ZipLabel.AutoSize = true;
            ZipLabel.Location = new System.Drawing.Point(1, 130);
            ZipLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            ZipLabel.Name = "ZipLabel";
            ZipLabel.Size = new System.Drawing.Size(25, 13);
            ZipLabel.TabIndex = 149;
            ZipLabel.Text = "Zip:";
            // 
            // CountryLabel
            // 
            CountryLabel.AutoSize = true;
            CountryLabel.Location = new System.Drawing.Point(1, 153);
            CountryLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            CountryLabel.Name = "CountryLabel";
            CountryLabel.Size = new System.Drawing.Size(46, 13);
            CountryLabel.TabIndex = 150;
            CountryLabel.Text = "Country:";
            // 
            // WebPageLabel
            // 
            WebPageLabel.AutoSize = true;
            WebPageLabel.Location = new System.Drawing.Point(1, 176);
            WebPageLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            WebPageLabel.Name = "WebPageLabel";
            WebPageLabel.Size = new System.Drawing.Size(43, 13);
            WebPageLabel.TabIndex = 151;
            WebPageLabel.Text = "WWW:";
            // 
            // OfficePhoneLabel
            // 
            OfficePhoneLabel.AutoSize = true;
            OfficePhoneLabel.Location = new System.Drawing.Point(1, 199);
            OfficePhoneLabel.Margin = new System.Windows.Forms.Padding(2, 0, 2, 0);
            OfficePhoneLabel.Name = "OfficePhoneLabel";
            OfficePhoneLabel.Size = new System.Drawing.Size(41, 13);
            OfficePhoneLabel.TabIndex = 152;
            OfficePhoneLabel.Text = "Phone:";
            // 
            // Status_Label
            // 
            Status_Label.AutoSize = true;
            Status_Label.Dock = System.Windows.Forms.DockStyle.Bottom;
            Status_Label.Location = new System.Drawing.Point(0, 557);
            Status_Label.Name = "Status_Label";
            Status_Label.Size = new System.Drawing.Size(86, 13);
            Status_Label.TabIndex = 134;
            Status_Label.Text = "STATUS LABEL";
            // 
            // GroupBox5
            // 
            GroupBox5.Controls.Add(TechContactPhoneLabel);
            GroupBox5.Controls.Add(TechAccountIMTextBox);
            GroupBox5.Controls.Add(TechAccountIMLabel);
            GroupBox5.Controls.Add(TechContactCellPhoneTextBox);
            GroupBox5.Controls.Add(TechContactCellPhoneLabel);
            GroupBox5.Controls.Add(TechContactPhoneTextBox);
            GroupBox5.Controls.Add(TechContactEMailTextBox);
            GroupBox5.Controls.Add(TechContactEMailLabel);
            GroupBox5.Controls.Add(TechContactTextBox);
            GroupBox5.Controls.Add(TechContactLabel);
            GroupBox5.Location = new System.Drawing.Point(648, 80);
            GroupBox5.Margin = new System.Windows.Forms.Padding(2);
            GroupBox5.Name = "GroupBox5";
            GroupBox5.Padding = new System.Windows.Forms.Padding(2);
            GroupBox5.Size = new System.Drawing.Size(260, 137);
            GroupBox5.TabIndex = 155;
            GroupBox5.TabStop = false;
            GroupBox5.Text = "Tech. Contact";
            // 
            // TechAccountIMTextBox
            // 
            TechAccountIMTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "TechAccountIM", true));
            TechAccountIMTextBox.Location = new System.Drawing.Point(72, 108);
            TechAccountIMTextBox.Margin = new System.Windows.Forms.Padding(2);
            TechAccountIMTextBox.Name = "TechAccountIMTextBox";
            TechAccountIMTextBox.Size = new System.Drawing.Size(182, 20);
            TechAccountIMTextBox.TabIndex = 18;
            // 
            // VendorsBindingSource
            // 
            VendorsBindingSource.DataMember = "Vendors";
            VendorsBindingSource.DataSource = Asset_Dataset;
            // 
            // Asset_Dataset
            // 
            Asset_Dataset.DataSetName = "Asset_Dataset";
            Asset_Dataset.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // TechContactCellPhoneTextBox
            // 
            TechContactCellPhoneTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "TechContactCellPhone", true));
            TechContactCellPhoneTextBox.Location = new System.Drawing.Point(72, 86);
            TechContactCellPhoneTextBox.Margin = new System.Windows.Forms.Padding(2);
            TechContactCellPhoneTextBox.Name = "TechContactCellPhoneTextBox";
            TechContactCellPhoneTextBox.Size = new System.Drawing.Size(182, 20);
            TechContactCellPhoneTextBox.TabIndex = 17;
            // 
            // TechContactPhoneTextBox
            // 
            TechContactPhoneTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "TechContactPhone", true));
            TechContactPhoneTextBox.Location = new System.Drawing.Point(72, 63);
            TechContactPhoneTextBox.Margin = new System.Windows.Forms.Padding(2);
            TechContactPhoneTextBox.Name = "TechContactPhoneTextBox";
            TechContactPhoneTextBox.Size = new System.Drawing.Size(182, 20);
            TechContactPhoneTextBox.TabIndex = 16;
            // 
            // TechContactEMailTextBox
            // 
            TechContactEMailTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "TechContactEMail", true));
            TechContactEMailTextBox.Location = new System.Drawing.Point(72, 40);
            TechContactEMailTextBox.Margin = new System.Windows.Forms.Padding(2);
            TechContactEMailTextBox.Name = "TechContactEMailTextBox";
            TechContactEMailTextBox.Size = new System.Drawing.Size(182, 20);
            TechContactEMailTextBox.TabIndex = 15;
            // 
            // TechContactTextBox
            // 
            TechContactTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "TechContact", true));
            TechContactTextBox.Location = new System.Drawing.Point(72, 18);
            TechContactTextBox.Margin = new System.Windows.Forms.Padding(2);
            TechContactTextBox.Name = "TechContactTextBox";
            TechContactTextBox.Size = new System.Drawing.Size(182, 20);
            TechContactTextBox.TabIndex = 14;
            // 
            // GroupBox4
            // 
            GroupBox4.Controls.Add(KeyAccountCellPhoneTextBox);
            GroupBox4.Controls.Add(KeyAccountIMTextBox);
            GroupBox4.Controls.Add(KeyAccountIMLabel);
            GroupBox4.Controls.Add(KeyAccountCellPhoneLabel);
            GroupBox4.Controls.Add(KeyAccountPhoneTextBox);
            GroupBox4.Controls.Add(KeyAccountPhoneLabel);
            GroupBox4.Controls.Add(KeyAccountEMailTextBox);
            GroupBox4.Controls.Add(KeyAccountEMailLabel);
            GroupBox4.Controls.Add(KeyAccountTextBox);
            GroupBox4.Controls.Add(KeyAccountLabel);
            GroupBox4.Location = new System.Drawing.Point(370, 80);
            GroupBox4.Margin = new System.Windows.Forms.Padding(2);
            GroupBox4.Name = "GroupBox4";
            GroupBox4.Padding = new System.Windows.Forms.Padding(2);
            GroupBox4.Size = new System.Drawing.Size(260, 137);
            GroupBox4.TabIndex = 154;
            GroupBox4.TabStop = false;
            GroupBox4.Text = "Key Account Contact";
            // 
            // KeyAccountCellPhoneTextBox
            // 
            KeyAccountCellPhoneTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "KeyAccountCellPhone", true));
            KeyAccountCellPhoneTextBox.Location = new System.Drawing.Point(72, 86);
            KeyAccountCellPhoneTextBox.Margin = new System.Windows.Forms.Padding(2);
            KeyAccountCellPhoneTextBox.Name = "KeyAccountCellPhoneTextBox";
            KeyAccountCellPhoneTextBox.Size = new System.Drawing.Size(182, 20);
            KeyAccountCellPhoneTextBox.TabIndex = 12;
            // 
            // KeyAccountIMTextBox
            // 
            KeyAccountIMTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "KeyAccountIM", true));
            KeyAccountIMTextBox.Location = new System.Drawing.Point(72, 108);
            KeyAccountIMTextBox.Margin = new System.Windows.Forms.Padding(2);
            KeyAccountIMTextBox.Name = "KeyAccountIMTextBox";
            KeyAccountIMTextBox.Size = new System.Drawing.Size(182, 20);
            KeyAccountIMTextBox.TabIndex = 13;
            // 
            // KeyAccountPhoneTextBox
            // 
            KeyAccountPhoneTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "KeyAccountPhone", true));
            KeyAccountPhoneTextBox.Location = new System.Drawing.Point(72, 63);
            KeyAccountPhoneTextBox.Margin = new System.Windows.Forms.Padding(2);
            KeyAccountPhoneTextBox.Name = "KeyAccountPhoneTextBox";
            KeyAccountPhoneTextBox.Size = new System.Drawing.Size(182, 20);
            KeyAccountPhoneTextBox.TabIndex = 11;
            // 
            // KeyAccountEMailTextBox
            // 
            KeyAccountEMailTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "KeyAccountEMail", true));
            KeyAccountEMailTextBox.Location = new System.Drawing.Point(72, 40);
            KeyAccountEMailTextBox.Margin = new System.Windows.Forms.Padding(2);
            KeyAccountEMailTextBox.Name = "KeyAccountEMailTextBox";
            KeyAccountEMailTextBox.Size = new System.Drawing.Size(182, 20);
            KeyAccountEMailTextBox.TabIndex = 10;
            // 
            // KeyAccountTextBox
            // 
            KeyAccountTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "KeyAccount", true));
            KeyAccountTextBox.Location = new System.Drawing.Point(72, 18);
            KeyAccountTextBox.Margin = new System.Windows.Forms.Padding(2);
            KeyAccountTextBox.Name = "KeyAccountTextBox";
            KeyAccountTextBox.Size = new System.Drawing.Size(182, 20);
            KeyAccountTextBox.TabIndex = 9;
            // 
            // BindingNavigator1
            // 
            // Mono's DataGridView ends the program (NullReferenceException in CancelEdit) when Add new
            // adds the first row while the grid's empty new-row line is current, so the line is taken
            // away for the add: one handler runs before the navigator's own, one after it. Mono's
            // BindingSource.AddNew leaves the position where it was, so the one after it moves to
            // the new row, which comes last (the name typed went into the row that was current).
            BindingNavigatorAddNewItem.Click += (sender, e) => The_DataGridView.AllowUserToAddRows = false;
            BindingNavigator1.AddNewItem = BindingNavigatorAddNewItem;
            BindingNavigatorAddNewItem.Click += (sender, e) => { VendorsBindingSource.MoveLast(); The_DataGridView.AllowUserToAddRows = true; };
            BindingNavigator1.BindingSource = VendorsBindingSource;
            BindingNavigator1.CountItem = BindingNavigatorCountItem;
            BindingNavigator1.DeleteItem = BindingNavigatorDeleteItem;
            BindingNavigator1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { BindingNavigatorMoveFirstItem, BindingNavigatorMovePreviousItem, BindingNavigatorSeparator, BindingNavigatorPositionItem, BindingNavigatorCountItem, BindingNavigatorSeparator1, BindingNavigatorMoveNextItem, BindingNavigatorMoveLastItem, BindingNavigatorSeparator2, ToolStripLabel2, Find_Vendors_ToolStripTextBox, Find_Prev_Vendors_ToolStripButton, Find_Next_Vendors_ToolStripButton, ToolStripSeparator12, BindingNavigatorAddNewItem, BindingNavigatorDeleteItem, ToolStripButton3, ToolStripSeparator40, ToolStripButton10 });
            BindingNavigator1.Location = new System.Drawing.Point(0, 0);
            BindingNavigator1.MoveFirstItem = BindingNavigatorMoveFirstItem;
            BindingNavigator1.MoveLastItem = BindingNavigatorMoveLastItem;
            BindingNavigator1.MoveNextItem = BindingNavigatorMoveNextItem;
            BindingNavigator1.MovePreviousItem = BindingNavigatorMovePreviousItem;
            BindingNavigator1.Name = "BindingNavigator1";
            BindingNavigator1.PositionItem = BindingNavigatorPositionItem;
            BindingNavigator1.Size = new System.Drawing.Size(920, 25);
            BindingNavigator1.TabIndex = 153;
            BindingNavigator1.Text = "BindingNavigator1";
            // 
            // BindingNavigatorAddNewItem
            // 
            BindingNavigatorAddNewItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            BindingNavigatorAddNewItem.Image = (System.Drawing.Image)resources.GetObject("BindingNavigatorAddNewItem.Image");
            BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem";
            BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = true;
            BindingNavigatorAddNewItem.Size = new System.Drawing.Size(23, 22);
            BindingNavigatorAddNewItem.Text = "Add new";
            // 
            // BindingNavigatorCountItem
            // 
            BindingNavigatorCountItem.Name = "BindingNavigatorCountItem";
            BindingNavigatorCountItem.Size = new System.Drawing.Size(36, 22);
            BindingNavigatorCountItem.Text = "of {0}";
            BindingNavigatorCountItem.ToolTipText = "Total number of items";
            // 
            // BindingNavigatorDeleteItem
            // 
            BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            BindingNavigatorDeleteItem.Image = (System.Drawing.Image)resources.GetObject("BindingNavigatorDeleteItem.Image");
            BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem";
            BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = true;
            BindingNavigatorDeleteItem.Size = new System.Drawing.Size(23, 22);
            BindingNavigatorDeleteItem.Text = "Delete";
            // 
            // BindingNavigatorMoveFirstItem
            // 
            BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            BindingNavigatorMoveFirstItem.Image = (System.Drawing.Image)resources.GetObject("BindingNavigatorMoveFirstItem.Image");
            BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem";
            BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = true;
            BindingNavigatorMoveFirstItem.Size = new System.Drawing.Size(23, 22);
            BindingNavigatorMoveFirstItem.Text = "Move first";
            // 
            // BindingNavigatorMovePreviousItem
            // 
            BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            BindingNavigatorMovePreviousItem.Image = (System.Drawing.Image)resources.GetObject("BindingNavigatorMovePreviousItem.Image");
            BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem";
            BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = true;
            BindingNavigatorMovePreviousItem.Size = new System.Drawing.Size(23, 22);
            BindingNavigatorMovePreviousItem.Text = "Move previous";
            // 
            // BindingNavigatorSeparator
            // 
            BindingNavigatorSeparator.Name = "BindingNavigatorSeparator";
            BindingNavigatorSeparator.Size = new System.Drawing.Size(6, 25);
            // 
            // BindingNavigatorPositionItem
            // 
            BindingNavigatorPositionItem.AccessibleName = "Position";
            BindingNavigatorPositionItem.AutoSize = false;
            BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem";
            BindingNavigatorPositionItem.Size = new System.Drawing.Size(50, 23);
            // The position box keeps this width as it counts on, so the buttons after it stay where
            // they were (Mono lays it out at its text's width, as the Find box).
            BindingNavigatorPositionItem.TextBox.MinimumSize = BindingNavigatorPositionItem.TextBox.MaximumSize = new System.Drawing.Size(50, 0);
            BindingNavigatorPositionItem.Text = "0";
            BindingNavigatorPositionItem.ToolTipText = "Current position";
            // 
            // BindingNavigatorSeparator1
            // 
            BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1";
            BindingNavigatorSeparator1.Size = new System.Drawing.Size(6, 25);
            // 
            // BindingNavigatorMoveNextItem
            // 
            BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            BindingNavigatorMoveNextItem.Image = (System.Drawing.Image)resources.GetObject("BindingNavigatorMoveNextItem.Image");
            BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem";
            BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = true;
            BindingNavigatorMoveNextItem.Size = new System.Drawing.Size(23, 22);
            BindingNavigatorMoveNextItem.Text = "Move next";
            // 
            // BindingNavigatorMoveLastItem
            // 
            BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            BindingNavigatorMoveLastItem.Image = (System.Drawing.Image)resources.GetObject("BindingNavigatorMoveLastItem.Image");
            BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem";
            BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = true;
            BindingNavigatorMoveLastItem.Size = new System.Drawing.Size(23, 22);
            BindingNavigatorMoveLastItem.Text = "Move last";
            // 
            // BindingNavigatorSeparator2
            // 
            BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2";
            BindingNavigatorSeparator2.Size = new System.Drawing.Size(6, 25);
            // 
            // ToolStripLabel2
            // 
            ToolStripLabel2.Name = "ToolStripLabel2";
            ToolStripLabel2.Size = new System.Drawing.Size(27, 22);
            ToolStripLabel2.Text = "Find";
            // 
            // Find_Vendors_ToolStripTextBox
            // 
            Find_Vendors_ToolStripTextBox.Name = "Find_Vendors_ToolStripTextBox";
            Find_Vendors_ToolStripTextBox.Size = new System.Drawing.Size(100, 25);
            // Mono lays a tool strip item out at its preferred size, for a text box the width of its
            // text (none when empty), not at the width set here: the box is held at that width.
            Find_Vendors_ToolStripTextBox.TextBox.MinimumSize = Find_Vendors_ToolStripTextBox.TextBox.MaximumSize = new System.Drawing.Size(100, 0);
            Find_Vendors_ToolStripTextBox.ToolTipText = "Search whole window";
            // 
            // Find_Prev_Vendors_ToolStripButton
            // 
            Find_Prev_Vendors_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            Find_Prev_Vendors_ToolStripButton.Enabled = false;
            Find_Prev_Vendors_ToolStripButton.Image = (System.Drawing.Image)resources.GetObject("Find_Prev_Vendors_ToolStripButton.Image");
            Find_Prev_Vendors_ToolStripButton.Name = "Find_Prev_Vendors_ToolStripButton";
            Find_Prev_Vendors_ToolStripButton.RightToLeftAutoMirrorImage = true;
            Find_Prev_Vendors_ToolStripButton.Size = new System.Drawing.Size(23, 22);
            Find_Prev_Vendors_ToolStripButton.Text = "Move previous";
            // 
            // Find_Next_Vendors_ToolStripButton
            // 
            Find_Next_Vendors_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            Find_Next_Vendors_ToolStripButton.Enabled = false;
            Find_Next_Vendors_ToolStripButton.Image = (System.Drawing.Image)resources.GetObject("Find_Next_Vendors_ToolStripButton.Image");
            Find_Next_Vendors_ToolStripButton.Name = "Find_Next_Vendors_ToolStripButton";
            Find_Next_Vendors_ToolStripButton.RightToLeftAutoMirrorImage = true;
            Find_Next_Vendors_ToolStripButton.Size = new System.Drawing.Size(23, 22);
            Find_Next_Vendors_ToolStripButton.Text = "Move next";
            // 
            // ToolStripSeparator12
            // 
            ToolStripSeparator12.Name = "ToolStripSeparator12";
            ToolStripSeparator12.Size = new System.Drawing.Size(6, 25);
            // 
            // ToolStripButton3
            // 
            ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            ToolStripButton3.Image = (System.Drawing.Image)resources.GetObject("ToolStripButton3.Image");
            ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton3.Name = "ToolStripButton3";
            ToolStripButton3.Size = new System.Drawing.Size(23, 22);
            ToolStripButton3.Text = "ToolStripButton3";
            ToolStripButton3.ToolTipText = "Save Data";
            // 
            // ToolStripSeparator40
            // 
            ToolStripSeparator40.Name = "ToolStripSeparator40";
            ToolStripSeparator40.Size = new System.Drawing.Size(6, 25);
            // 
            // ToolStripButton10
            // 
            ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            ToolStripButton10.Image = My.Resources.Resources.Redo_Transparant;
            ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta;
            ToolStripButton10.Name = "ToolStripButton10";
            ToolStripButton10.Size = new System.Drawing.Size(23, 22);
            ToolStripButton10.Tag = "";
            ToolStripButton10.ToolTipText = "Refresh from DB . . . ";
            // 
            // Vendors_IDTextBox
            // 
            Vendors_IDTextBox.Location = new System.Drawing.Point(406, 117);
            Vendors_IDTextBox.Margin = new System.Windows.Forms.Padding(2);
            Vendors_IDTextBox.Name = "Vendors_IDTextBox";
            Vendors_IDTextBox.Size = new System.Drawing.Size(14, 20);
            Vendors_IDTextBox.TabIndex = 144;
            Vendors_IDTextBox.Visible = false;
            // 
            // VendorNameTextBox
            // 
            VendorNameTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "VendorName", true));
            VendorNameTextBox.Location = new System.Drawing.Point(52, 37);
            VendorNameTextBox.Margin = new System.Windows.Forms.Padding(2);
            VendorNameTextBox.Name = "VendorNameTextBox";
            VendorNameTextBox.Size = new System.Drawing.Size(300, 20);
            VendorNameTextBox.TabIndex = 135;
            // 
            // StreetTextBox
            // 
            StreetTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "Street", true));
            StreetTextBox.Location = new System.Drawing.Point(52, 60);
            StreetTextBox.Margin = new System.Windows.Forms.Padding(2);
            StreetTextBox.Name = "StreetTextBox";
            StreetTextBox.Size = new System.Drawing.Size(300, 20);
            StreetTextBox.TabIndex = 136;
            // 
            // StateTextBox
            // 
            StateTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "State", true));
            StateTextBox.Location = new System.Drawing.Point(52, 83);
            StateTextBox.Margin = new System.Windows.Forms.Padding(2);
            StateTextBox.Name = "StateTextBox";
            StateTextBox.Size = new System.Drawing.Size(300, 20);
            StateTextBox.TabIndex = 137;
            // 
            // CityTextBox
            // 
            CityTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "City", true));
            CityTextBox.Location = new System.Drawing.Point(52, 106);
            CityTextBox.Margin = new System.Windows.Forms.Padding(2);
            CityTextBox.Name = "CityTextBox";
            CityTextBox.Size = new System.Drawing.Size(300, 20);
            CityTextBox.TabIndex = 138;
            // 
            // ZipTextBox
            // 
            ZipTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "Zip", true));
            ZipTextBox.Location = new System.Drawing.Point(52, 128);
            ZipTextBox.Margin = new System.Windows.Forms.Padding(2);
            ZipTextBox.Name = "ZipTextBox";
            ZipTextBox.Size = new System.Drawing.Size(300, 20);
            ZipTextBox.TabIndex = 139;
            // 
            // CountryTextBox
            // 
            CountryTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "Country", true));
            CountryTextBox.Location = new System.Drawing.Point(52, 151);
            CountryTextBox.Margin = new System.Windows.Forms.Padding(2);
            CountryTextBox.Name = "CountryTextBox";
            CountryTextBox.Size = new System.Drawing.Size(300, 20);
            CountryTextBox.TabIndex = 140;
            // 
            // WebPageTextBox
            // 
            WebPageTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "WebPage", true));
            WebPageTextBox.Location = new System.Drawing.Point(52, 174);
            WebPageTextBox.Margin = new System.Windows.Forms.Padding(2);
            WebPageTextBox.Name = "WebPageTextBox";
            WebPageTextBox.Size = new System.Drawing.Size(300, 20);
            WebPageTextBox.TabIndex = 141;
            // 
            // OfficePhoneTextBox
            // 
            OfficePhoneTextBox.DataBindings.Add(new System.Windows.Forms.Binding("Text", VendorsBindingSource, "OfficePhone", true));
            OfficePhoneTextBox.Location = new System.Drawing.Point(52, 197);
            OfficePhoneTextBox.Margin = new System.Windows.Forms.Padding(2);
            OfficePhoneTextBox.Name = "OfficePhoneTextBox";
            OfficePhoneTextBox.Size = new System.Drawing.Size(300, 20);
            OfficePhoneTextBox.TabIndex = 142;
            // 
            // The_DataGridView
            // 
            The_DataGridView.AllowUserToOrderColumns = true;
            The_DataGridView.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            The_DataGridView.AutoGenerateColumns = false;
            The_DataGridView.BackgroundColor = System.Drawing.SystemColors.ControlLightLight;
            The_DataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None;
            The_DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            The_DataGridView.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] { VendorNameDataGridViewTextBoxColumn, StreetDataGridViewTextBoxColumn, StateDataGridViewTextBoxColumn, CityDataGridViewTextBoxColumn, ZipDataGridViewTextBoxColumn, CountryDataGridViewTextBoxColumn, WebPageDataGridViewTextBoxColumn, OfficePhoneDataGridViewTextBoxColumn, KeyAccountDataGridViewTextBoxColumn, KeyAccountEMailDataGridViewTextBoxColumn, KeyAccountPhoneDataGridViewTextBoxColumn, KeyAccountCellPhoneDataGridViewTextBoxColumn, KeyAccountIMDataGridViewTextBoxColumn, TechContactDataGridViewTextBoxColumn, TechContactEMailDataGridViewTextBoxColumn, TechContactPhoneDataGridViewTextBoxColumn, TechContactCellPhoneDataGridViewTextBoxColumn, TechAccountIMDataGridViewTextBoxColumn, VendorsIDDataGridViewTextBoxColumn });
            The_DataGridView.DataSource = VendorsBindingSource;
            DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window;
            DataGridViewCellStyle1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
            DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText;
            DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption;
            DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            The_DataGridView.DefaultCellStyle = DataGridViewCellStyle1;
            The_DataGridView.Location = new System.Drawing.Point(-3, 221);
            The_DataGridView.Margin = new System.Windows.Forms.Padding(2);
            The_DataGridView.Name = "The_DataGridView";
            The_DataGridView.RowTemplate.Height = 24;
            The_DataGridView.Size = new System.Drawing.Size(921, 334);
            The_DataGridView.TabIndex = 143;
            // 
            // VendorNameDataGridViewTextBoxColumn
            // 
            VendorNameDataGridViewTextBoxColumn.DataPropertyName = "VendorName";
            VendorNameDataGridViewTextBoxColumn.Frozen = true;
            VendorNameDataGridViewTextBoxColumn.HeaderText = "Name";
            VendorNameDataGridViewTextBoxColumn.Name = "VendorNameDataGridViewTextBoxColumn";
            // 
            // StreetDataGridViewTextBoxColumn
            // 
            StreetDataGridViewTextBoxColumn.DataPropertyName = "Street";
            StreetDataGridViewTextBoxColumn.HeaderText = "Street";
            StreetDataGridViewTextBoxColumn.Name = "StreetDataGridViewTextBoxColumn";
            // 
            // StateDataGridViewTextBoxColumn
            // 
            StateDataGridViewTextBoxColumn.DataPropertyName = "State";
            StateDataGridViewTextBoxColumn.HeaderText = "State";
            StateDataGridViewTextBoxColumn.Name = "StateDataGridViewTextBoxColumn";
            // 
            // CityDataGridViewTextBoxColumn
            // 
            CityDataGridViewTextBoxColumn.DataPropertyName = "City";
            CityDataGridViewTextBoxColumn.HeaderText = "City";
            CityDataGridViewTextBoxColumn.Name = "CityDataGridViewTextBoxColumn";
            // 
            // ZipDataGridViewTextBoxColumn
            // 
            ZipDataGridViewTextBoxColumn.DataPropertyName = "Zip";
            ZipDataGridViewTextBoxColumn.HeaderText = "Zip";
            ZipDataGridViewTextBoxColumn.Name = "ZipDataGridViewTextBoxColumn";
            // 
            // CountryDataGridViewTextBoxColumn
            // 
            CountryDataGridViewTextBoxColumn.DataPropertyName = "Country";
            CountryDataGridViewTextBoxColumn.HeaderText = "Country";
            CountryDataGridViewTextBoxColumn.Name = "CountryDataGridViewTextBoxColumn";
            // 
            // WebPageDataGridViewTextBoxColumn
            // 
            WebPageDataGridViewTextBoxColumn.DataPropertyName = "WebPage";
            WebPageDataGridViewTextBoxColumn.HeaderText = "WebPage";
            WebPageDataGridViewTextBoxColumn.Name = "WebPageDataGridViewTextBoxColumn";
            WebPageDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            // 
            // OfficePhoneDataGridViewTextBoxColumn
            // 
            OfficePhoneDataGridViewTextBoxColumn.DataPropertyName = "OfficePhone";
            OfficePhoneDataGridViewTextBoxColumn.HeaderText = "Office Phone";
            OfficePhoneDataGridViewTextBoxColumn.Name = "OfficePhoneDataGridViewTextBoxColumn";
            // 
            // KeyAccountDataGridViewTextBoxColumn
            // 
            KeyAccountDataGridViewTextBoxColumn.DataPropertyName = "KeyAccount";
            KeyAccountDataGridViewTextBoxColumn.HeaderText = "Key Account";
            KeyAccountDataGridViewTextBoxColumn.Name = "KeyAccountDataGridViewTextBoxColumn";
            // 
            // KeyAccountEMailDataGridViewTextBoxColumn
            // 
            KeyAccountEMailDataGridViewTextBoxColumn.DataPropertyName = "KeyAccountEMail";
            KeyAccountEMailDataGridViewTextBoxColumn.HeaderText = "Key Account E-Mail";
            KeyAccountEMailDataGridViewTextBoxColumn.Name = "KeyAccountEMailDataGridViewTextBoxColumn";
            KeyAccountEMailDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            // 
            // KeyAccountPhoneDataGridViewTextBoxColumn
            // 
            KeyAccountPhoneDataGridViewTextBoxColumn.DataPropertyName = "KeyAccountPhone";
            KeyAccountPhoneDataGridViewTextBoxColumn.HeaderText = "Key Account Phone";
            KeyAccountPhoneDataGridViewTextBoxColumn.Name = "KeyAccountPhoneDataGridViewTextBoxColumn";
            // 
            // KeyAccountCellPhoneDataGridViewTextBoxColumn
            // 
            KeyAccountCellPhoneDataGridViewTextBoxColumn.DataPropertyName = "KeyAccountCellPhone";
            KeyAccountCellPhoneDataGridViewTextBoxColumn.HeaderText = "Key Account CellPhone";
            KeyAccountCellPhoneDataGridViewTextBoxColumn.Name = "KeyAccountCellPhoneDataGridViewTextBoxColumn";
            // 
            // KeyAccountIMDataGridViewTextBoxColumn
            // 
            KeyAccountIMDataGridViewTextBoxColumn.DataPropertyName = "KeyAccountIM";
            KeyAccountIMDataGridViewTextBoxColumn.HeaderText = "Key Account IM";
            KeyAccountIMDataGridViewTextBoxColumn.Name = "KeyAccountIMDataGridViewTextBoxColumn";
            // 
            // TechContactDataGridViewTextBoxColumn
            // 
            TechContactDataGridViewTextBoxColumn.DataPropertyName = "TechContact";
            TechContactDataGridViewTextBoxColumn.HeaderText = "Tech Contact";
            TechContactDataGridViewTextBoxColumn.Name = "TechContactDataGridViewTextBoxColumn";
            // 
            // TechContactEMailDataGridViewTextBoxColumn
            // 
            TechContactEMailDataGridViewTextBoxColumn.DataPropertyName = "TechContactEMail";
            TechContactEMailDataGridViewTextBoxColumn.HeaderText = "Tech Contact E-Mail";
            TechContactEMailDataGridViewTextBoxColumn.Name = "TechContactEMailDataGridViewTextBoxColumn";
            TechContactEMailDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            // 
            // TechContactPhoneDataGridViewTextBoxColumn
            // 
            TechContactPhoneDataGridViewTextBoxColumn.DataPropertyName = "TechContactPhone";
            TechContactPhoneDataGridViewTextBoxColumn.HeaderText = "Tech Contact Phone";
            TechContactPhoneDataGridViewTextBoxColumn.Name = "TechContactPhoneDataGridViewTextBoxColumn";
            // 
            // TechContactCellPhoneDataGridViewTextBoxColumn
            // 
            TechContactCellPhoneDataGridViewTextBoxColumn.DataPropertyName = "TechContactCellPhone";
            TechContactCellPhoneDataGridViewTextBoxColumn.HeaderText = "Tech Contact CellPhone";
            TechContactCellPhoneDataGridViewTextBoxColumn.Name = "TechContactCellPhoneDataGridViewTextBoxColumn";
            // 
            // TechAccountIMDataGridViewTextBoxColumn
            // 
            TechAccountIMDataGridViewTextBoxColumn.DataPropertyName = "TechAccountIM";
            TechAccountIMDataGridViewTextBoxColumn.HeaderText = "Tech Account IM";
            TechAccountIMDataGridViewTextBoxColumn.Name = "TechAccountIMDataGridViewTextBoxColumn";
            // 
            // VendorsIDDataGridViewTextBoxColumn
            // 
            VendorsIDDataGridViewTextBoxColumn.DataPropertyName = "Vendors_ID";
            VendorsIDDataGridViewTextBoxColumn.HeaderText = "Vendors_ID";
            VendorsIDDataGridViewTextBoxColumn.Name = "VendorsIDDataGridViewTextBoxColumn";
            VendorsIDDataGridViewTextBoxColumn.ReadOnly = true;
            VendorsIDDataGridViewTextBoxColumn.Visible = false;
            // 
            // VendorsTableAdapter
            // 
            VendorsTableAdapter.ClearBeforeFill = true;
            // 
            // Excel_Button
            // 
            Excel_Button.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            Excel_Button.BackColor = System.Drawing.SystemColors.ControlLightLight;
            Excel_Button.BackgroundImage = My.Resources.Resources.Spreadsheet;
            Excel_Button.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch;
            Excel_Button.Location = new System.Drawing.Point(0, 221);
            Excel_Button.Name = "Excel_Button";
            Excel_Button.Size = new System.Drawing.Size(38, 31);
            Excel_Button.TabIndex = 156;
            Excel_Button.TabStop = false;
            Excel_Button.UseVisualStyleBackColor = false;
            // 
            // Inventory_Vendors_Class
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6.0f, 13.0f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            Controls.Add(Excel_Button);
            Controls.Add(GroupBox5);
            Controls.Add(GroupBox4);
            Controls.Add(BindingNavigator1);
            Controls.Add(Vendors_IDTextBox);
            Controls.Add(VendorNameLabel);
            Controls.Add(VendorNameTextBox);
            Controls.Add(StreetLabel);
            Controls.Add(StreetTextBox);
            Controls.Add(StateLabel);
            Controls.Add(StateTextBox);
            Controls.Add(CityLabel);
            Controls.Add(CityTextBox);
            Controls.Add(ZipLabel);
            Controls.Add(ZipTextBox);
            Controls.Add(CountryLabel);
            Controls.Add(CountryTextBox);
            Controls.Add(WebPageLabel);
            Controls.Add(WebPageTextBox);
            Controls.Add(OfficePhoneLabel);
            Controls.Add(OfficePhoneTextBox);
            Controls.Add(The_DataGridView);
            Controls.Add(Status_Label);
            Name = "Inventory_Vendors_Class";
            Size = new System.Drawing.Size(920, 570);
            GroupBox5.ResumeLayout(false);
            GroupBox5.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)VendorsBindingSource).EndInit();
            ((System.ComponentModel.ISupportInitialize)Asset_Dataset).EndInit();
            GroupBox4.ResumeLayout(false);
            GroupBox4.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)BindingNavigator1).EndInit();
            BindingNavigator1.ResumeLayout(false);
            BindingNavigator1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)The_DataGridView).EndInit();
            ResumeLayout(false);
            PerformLayout();
        }

        /// <summary>
        /// Creates the controls and then sets the grid header and the Excel button, which rely on
        /// the grid existing.
        /// </summary>
        public Inventory_Vendors_Class()
        {
            // Load is hooked before InitializeComponent; it fires only when the control is first
            // shown, after the constructor has finished.
            Load += Inventory_Systems_Load;
            InitializeComponent();
            // Fixes the column header height at 40 and switches off the AutoSize mode set in the
            // designer, so the header keeps a known height for the button placed over its corner.
            The_DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing;
            The_DataGridView.ColumnHeadersHeight = 40;
            // Balloon tooltip for the Excel button. Nothing else keeps a reference to it;
            // SetToolTip ties it to the button.
            var excelToolTip = new System.Windows.Forms.ToolTip();
            excelToolTip.IsBalloon = true;
            excelToolTip.SetToolTip(Excel_Button, "Show in MS Excel, if installed ...");
            // Places the button 2 pixels inside the grid's top-left corner and 3 pixels smaller
            // than the header cell. With the 40-pixel header set above, its height becomes 37. The
            // Paint handler repeats these four lines.
            Excel_Button.Top = The_DataGridView.Top + 2;
            Excel_Button.Left = The_DataGridView.Left + 2;
            Excel_Button.Height = The_DataGridView.TopLeftHeaderCell.Size.Height - 3;
            Excel_Button.Width = The_DataGridView.TopLeftHeaderCell.Size.Width - 3;
        }

        /// <summary>
        /// Load handler: fills the table when the database is reachable and otherwise only writes a
        /// message to the status line.
        /// </summary>
        private void Inventory_Systems_Load(object sender, System.EventArgs e)
        {
            Status_Label.Text = "";
            // A flag set in Module1. When it is false, nothing is loaded and the grid stays empty.
            if (Module1.SQL_Data_OK)
            {
                // The wait cursor and disabled control block input while Fill runs on the UI
                // thread. Both are restored in the finally below, also when Fill throws.
                Cursor = System.Windows.Forms.Cursors.WaitCursor;
                // Disabling the whole control blocks clicks and typing in every child until the
                // finally below enables it again.
                Enabled = false;
                try
                {
                    // From here on this control uses the deploy form's adapter. Refresh uses the
                    // same adapter, and saving goes through that form's TableAdapterManager.
                    VendorsTableAdapter = My.MyProject.Forms.SOLMEREN_Deploy_Form.VendorsTableAdapter;
                    // Loads the Vendors table. The grid and every bound text box follow through
                    // VendorsBindingSource, which points at this table. Mono's DataGridView puts each
                    // row the Fill adds after its new-row line, which then hides the rows and adds an
                    // empty one; the line is off during the Fill.
                    The_DataGridView.AllowUserToAddRows = false;
                    // With ClearBeforeFill true, the table is emptied and reloaded, so the grid
                    // and the boxes show the first row of the fresh data.
                    VendorsTableAdapter.Fill(Asset_Dataset.Vendors);
                    The_DataGridView.AllowUserToAddRows = true;
                    // Refresh invalidates and repaints the grid, and Update processes the pending
                    // paint at once, before the cursor and the enabled state are restored.
                    The_DataGridView.Refresh();
                    The_DataGridView.Update();
                }
                finally
                {
                    // Runs after a failed Fill as well. The exception then leaves Load, and the
                    // status line stays empty.
                    Cursor = System.Windows.Forms.Cursors.Default;
                    Enabled = true;
                }
                // Returns so the not-found message below is written only when SQL_Data_OK is
                // false.
                return;
            }

            // Shown when SQL_Data_OK is false; the grid then has no rows, and refresh and save
            // depend on their own handling.
            Status_Label.Text = "SQL DB not found. Or no access";
        }

        /// <summary>
        /// Runs when a column is dragged to a new position, which AllowUserToOrderColumns allows.
        /// </summary>
        private void VendorsDatagridView_ColumnDisplayIndexChanged(object sender, System.Windows.Forms.DataGridViewColumnEventArgs e)
        {
            // Save_Data.Get_DatagridView_Status writes the grid's column state into
            // User_Settings.Columns_VendorsDataGridView through the ref argument.
            Save_Data.Get_DatagridView_Status(The_DataGridView, ref Module1.User_Settings.Columns_VendorsDataGridView);
            // Marks the user settings as changed; this handler does not save them.
            Module1.User_Settings.Changes = true;
        }

        /// <summary>
        /// Each change of the find text searches from row 0 with true as the last argument.
        /// </summary>
        private void Vendorss_Find_ToolStripTextBox_TextChanged(object sender, System.EventArgs e)
        {
            // On a hit, next is enabled and previous disabled. The box's background is not touched
            // here, so a pink colour from an earlier miss stays until the next miss or empty text.
            if (Module1.Gridview_Find(The_DataGridView, Find_Vendors_ToolStripTextBox, 0, true))
            {
                Find_Next_Vendors_ToolStripButton.Enabled = true;
                Find_Prev_Vendors_ToolStripButton.Enabled = false;
                return;
            }

            // Text that trims to empty, such as "  ", makes the box white; any other text that
            // found nothing makes it pink.
            if (Find_Vendors_ToolStripTextBox.Text.Trim() == "")
            {
                Find_Vendors_ToolStripTextBox.BackColor = System.Drawing.Color.White;
            }
            else
            {
                Find_Vendors_ToolStripTextBox.BackColor = System.Drawing.Color.LightPink;
            }

            // With no hit, neither button can search on.
            Find_Next_Vendors_ToolStripButton.Enabled = false;
            Find_Prev_Vendors_ToolStripButton.Enabled = false;
        }

        /// <summary>
        /// Handles clicks on Find_Prev_Vendors_ToolStripButton, as wired in its setter.
        /// </summary>
        private void Find_Next_Vendors_ToolStripButton_Click_1(object sender, System.EventArgs e)
        {
            // Tag is an object, so the VB late-bound operators do the arithmetic. A Tag of 5 gives
            // startRow 4; a Tag that is not numeric makes the conversion throw.
            int startRow = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.CompilerServices.Operators.SubtractObject(The_DataGridView.Tag, 1));
            // On a hit both buttons stay usable; on a miss only next stays enabled.
            if (Module1.Gridview_Find(The_DataGridView, Find_Vendors_ToolStripTextBox, startRow, false))
            {
                Find_Next_Vendors_ToolStripButton.Enabled = true;
                Find_Prev_Vendors_ToolStripButton.Enabled = true;
                return;
            }

            Find_Next_Vendors_ToolStripButton.Enabled = true;
            Find_Prev_Vendors_ToolStripButton.Enabled = false;
        }

        /// <summary>
        /// Handles clicks on Find_Next_Vendors_ToolStripButton, as wired in its setter.
        /// </summary>
        private void Find_Prev_Vendors_ToolStripButton_Click_1(object sender, System.EventArgs e)
        {
            // Same conversion as the other handler, but adding 1: a Tag of 5 gives startRow 6.
            int startRow = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(Microsoft.VisualBasic.CompilerServices.Operators.AddObject(The_DataGridView.Tag, 1));
            // On a miss only previous stays enabled, the mirror of the other handler.
            if (Module1.Gridview_Find(The_DataGridView, Find_Vendors_ToolStripTextBox, startRow, true))
            {
                Find_Next_Vendors_ToolStripButton.Enabled = true;
                Find_Prev_Vendors_ToolStripButton.Enabled = true;
                return;
            }

            Find_Next_Vendors_ToolStripButton.Enabled = false;
            Find_Prev_Vendors_ToolStripButton.Enabled = true;
        }

        /// <summary>
        /// Save handler. It does nothing at all, not even a status message, when SQL_Data_OK is
        /// false.
        /// </summary>
        private void ToolStripButton3_Click(object sender, System.EventArgs e)
        {
            if (Module1.SQL_Data_OK)
            {
                try
                {
                    // Validate pushes the focused text box's value into its binding. EndEdit then
                    // commits the current row's pending edit into the DataTable. Without both
                    // steps, the field being typed in would not count as a change for UpdateAll.
                    // Mono's Validate does nothing, so the focused box and the grid's cell being
                    // edited write their values themselves. Mono's DataView reports a row from
                    // Add new as added once more when EndEdit commits it, and the grid showed an
                    // empty row for it; the reset shows the list's rows again.
                    Validate();
                    // When nothing inside the control has focus, ActiveControl is null and the
                    // control's own DataBindings are written instead. WriteValue pushes each bound
                    // property's value into the data source.
                    foreach (System.Windows.Forms.Binding Typed in (ActiveControl ?? this).DataBindings) Typed.WriteValue();
                    // Ends the grid's cell edit first, so the cell's value reaches the row before
                    // the binding source commits it.
                    The_DataGridView.EndEdit();
                    // Commits the current row's pending edit into the DataTable, so its RowState
                    // shows the change for UpdateAll.
                    VendorsBindingSource.EndEdit();
                    VendorsBindingSource.ResetBindings(false);
                    // UpdateAll sends every added, changed and deleted row in the dataset to the
                    // database, not only the current one.
                    My.MyProject.Forms.SOLMEREN_Deploy_Form.TableAdapterManager.UpdateAll(Asset_Dataset);
                    Status_Label.Text = "Data Saved";
                }
                catch (System.Exception ex)
                {
                    // Any failure, from committing or from UpdateAll, ends here. The status line
                    // keeps its old text and the table keeps the unsaved changes.
                    Microsoft.VisualBasic.Interaction.MsgBox("SQL Transaction Rollback\r\n" + ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Critical, "Error");
                }
            }
        }

        /// <summary>
        /// Excel button handler; the export itself is done by Module1.
        /// </summary>
        private void ToolStripButton41_Click_1(object sender, System.EventArgs e)
        {
            Module1.Export_DatagridView_Excel(The_DataGridView);
        }

        /// <summary>
        /// Reloads the table. Unlike Load it does not check SQL_Data_OK, and ClearBeforeFill
        /// discards any edits not yet saved.
        /// </summary>
        private void ToolStripButton10_Click(object sender, System.EventArgs e)
        {
            try
            {
                // Input is blocked and the wait cursor shown during Fill.
                Cursor = System.Windows.Forms.Cursors.WaitCursor;
                // The control is disabled before Fill and enabled again on both paths below.
                Enabled = false;
                Status_Label.Text = "Read Data";
                // The new-row line is off during Fill for the same reason as in Load.
                The_DataGridView.AllowUserToAddRows = false;
                VendorsTableAdapter.Fill(Asset_Dataset.Vendors);
                The_DataGridView.AllowUserToAddRows = true;
                Status_Label.Text = "Data Read OK";
                Cursor = System.Windows.Forms.Cursors.Default;
                Enabled = true;
            }
            catch (System.Exception ex)
            {
                // After a failure the new-row line, the cursor and the enabled state are restored.
                // The status line keeps "Read Data", and the table may be partly filled or empty.
                Microsoft.VisualBasic.Interaction.MsgBox("SQL Transaction Rollback\r\n" + ex.Message, Microsoft.VisualBasic.MsgBoxStyle.Critical, "Error");
                The_DataGridView.AllowUserToAddRows = true;
                Cursor = System.Windows.Forms.Cursors.Default;
                Enabled = true;
            }
        }

        /// <summary>
        /// Runs on each paint, so the button follows the grid and its header cell after resizing,
        /// including a change of row header width.
        /// </summary>
        private void The_DataGridView_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
        {
            Excel_Button.Top = The_DataGridView.Top + 2;
            Excel_Button.Left = The_DataGridView.Left + 2;
            Excel_Button.Height = The_DataGridView.TopLeftHeaderCell.Size.Height - 3;
            Excel_Button.Width = The_DataGridView.TopLeftHeaderCell.Size.Width - 3;
        }
    }
}
