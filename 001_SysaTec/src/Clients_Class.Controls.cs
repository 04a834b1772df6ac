/*
 * Connects the controls of the Clients_Class user control to its event handlers. Each control sits
 * in a private field behind an internal virtual property. Each property setter that wires events
 * follows the same order: it unsubscribes this instance's handler from the control the field holds
 * now, stores the new value, then subscribes the handler to it, so replacing a control moves the
 * subscription and does not duplicate it. The setters are marked Synchronized and share one lock
 * on the instance, while the getters read their fields without locking. Labels, containers,
 * separators and the two remote-tools entries only store the reference and wire no events.
 */
using System;
using System.Data.SqlClient;
using System.Management;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace SysaTec
{
    public partial class Clients_Class : UserControl
    {

        /// <summary>
        /// Holds the status label. Its setter only stores the reference because no label event is
        /// handled here, so swapping the label needs no unsubscription and the previous label is
        /// left as it was.
        /// </summary>
        internal virtual Label Status_Label
        {
            // Getters carry no Synchronized attribute, so a read can run while another thread is
            // inside a setter and may return either the old or the new control.
            get
            {
                return _Status_Label;
            }

            // Synchronized on an instance member locks the whole instance. Every setter in this
            // class therefore shares one lock, so assignments to different properties on the same
            // object wait for each other, not only repeated assignments to one property.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Status_Label = value;
            }
        }

        /// <summary>
        /// The tool strip itself raises nothing that is handled here. Its buttons are exposed as
        /// separate properties below, each with its own Click wiring, so assigning a new strip does
        /// not rewire any button.
        /// </summary>
        internal virtual ToolStrip Client_ToolStrip
        {
            get
            {
                return _Client_ToolStrip;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Client_ToolStrip = value;
            }
        }

        /// <summary>
        /// Tool strip button bound to Client_ToolStrip_Agent_Install_Button_Click. Its setter is
        /// the full rewiring sequence that every later Click-wired property repeats, each with its
        /// own handler name.
        /// </summary>
        internal virtual ToolStripButton Client_ToolStrip_Agent_Install_Button
        {
            get
            {
                return _Client_ToolStrip_Agent_Install_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // A new delegate is built on every call, yet the -= below still finds the earlier
                // subscription. Delegates compare equal when they share target and method, so two
                // delegates made from Client_ToolStrip_Agent_Install_Button_Click on this instance
                // match.
                System.EventHandler value_Click = Client_ToolStrip_Agent_Install_Button_Click;
                // The current field value is copied into a local, so the null check and the
                // unsubscription act on the same object, read once.
                ToolStripButton var_Client_ToolStrip_Agent_Install_Button = _Client_ToolStrip_Agent_Install_Button;
                // The field is null on the first assignment, so that call skips unsubscription and
                // only subscribes.
                if (var_Client_ToolStrip_Agent_Install_Button != null)
                {
                    // Detaching from the old button before it is replaced means clicks on the
                    // discarded button no longer run the handler. Without this step, the old
                    // button would keep calling into this instance.
                    var_Client_ToolStrip_Agent_Install_Button.Click -= value_Click;
                }

                // Null is accepted here. The old button is detached, and because the next check
                // then fails, nothing is attached, so the property ends up empty and unwired.
                _Client_ToolStrip_Agent_Install_Button = value;
                // The field is read again after the store, so the subscription goes onto exactly
                // the object that was just stored.
                var_Client_ToolStrip_Agent_Install_Button = _Client_ToolStrip_Agent_Install_Button;
                if (var_Client_ToolStrip_Agent_Install_Button != null)
                {
                    // Assigning the same button twice runs -= and then +=, so the handler stays
                    // attached once. Without the earlier -= it would be attached twice and would
                    // run twice for each click.
                    var_Client_ToolStrip_Agent_Install_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Tool strip button bound to Client_ToolStrip_Agent_Delete_Button_Click. The context
        /// menu's delete item uses a different method, so each entry point can be rewired without
        /// affecting the other.
        /// </summary>
        internal virtual ToolStripButton Client_ToolStrip_Agent_Delete_Button
        {
            get
            {
                return _Client_ToolStrip_Agent_Delete_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The order is the same as for the install button: detach from the old button,
                // store, attach to the new one. Attaching before storing would put the handler on
                // the old button instead.
                System.EventHandler value_Click = Client_ToolStrip_Agent_Delete_Button_Click;
                ToolStripButton var_Client_ToolStrip_Agent_Delete_Button = _Client_ToolStrip_Agent_Delete_Button;
                if (var_Client_ToolStrip_Agent_Delete_Button != null)
                {
                    var_Client_ToolStrip_Agent_Delete_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Agent_Delete_Button = value;
                var_Client_ToolStrip_Agent_Delete_Button = _Client_ToolStrip_Agent_Delete_Button;
                if (var_Client_ToolStrip_Agent_Delete_Button != null)
                {
                    var_Client_ToolStrip_Agent_Delete_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Tool strip button bound to Client_ToolStrip_Agent_Restart_Button_Click. This is a
        /// separate handler from the System_Client_Restart_Button menu item further down.
        /// </summary>
        internal virtual ToolStripButton Client_ToolStrip_Agent_Restart_Button
        {
            get
            {
                return _Client_ToolStrip_Agent_Restart_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = Client_ToolStrip_Agent_Restart_Button_Click;
                ToolStripButton var_Client_ToolStrip_Agent_Restart_Button = _Client_ToolStrip_Agent_Restart_Button;
                if (var_Client_ToolStrip_Agent_Restart_Button != null)
                {
                    var_Client_ToolStrip_Agent_Restart_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Agent_Restart_Button = value;
                var_Client_ToolStrip_Agent_Restart_Button = _Client_ToolStrip_Agent_Restart_Button;
                if (var_Client_ToolStrip_Agent_Restart_Button != null)
                {
                    var_Client_ToolStrip_Agent_Restart_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Tool strip button bound to Client_ToolStrip_Blacklist_Button_Click. The context menu
        /// counterpart uses ClientsContent_BlackList_Button_Click with a different capitalisation,
        /// and C# treats these as distinct identifiers.
        /// </summary>
        internal virtual ToolStripButton Client_ToolStrip_Blacklist_Button
        {
            get
            {
                return _Client_ToolStrip_Blacklist_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = Client_ToolStrip_Blacklist_Button_Click;
                ToolStripButton var_Client_ToolStrip_Blacklist_Button = _Client_ToolStrip_Blacklist_Button;
                if (var_Client_ToolStrip_Blacklist_Button != null)
                {
                    var_Client_ToolStrip_Blacklist_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Blacklist_Button = value;
                var_Client_ToolStrip_Blacklist_Button = _Client_ToolStrip_Blacklist_Button;
                if (var_Client_ToolStrip_Blacklist_Button != null)
                {
                    var_Client_ToolStrip_Blacklist_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Tool strip button bound to Client_ToolStrip_User_Affinity_Button_Click. The context menu
        /// item ClientsContent_User_Affinity_Button is wired to its own method.
        /// </summary>
        internal virtual ToolStripButton Client_ToolStrip_User_Affinity_Button
        {
            get
            {
                return _Client_ToolStrip_User_Affinity_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = Client_ToolStrip_User_Affinity_Button_Click;
                ToolStripButton var_Client_ToolStrip_User_Affinity_Button = _Client_ToolStrip_User_Affinity_Button;
                if (var_Client_ToolStrip_User_Affinity_Button != null)
                {
                    var_Client_ToolStrip_User_Affinity_Button.Click -= value_Click;
                }

                _Client_ToolStrip_User_Affinity_Button = value;
                var_Client_ToolStrip_User_Affinity_Button = _Client_ToolStrip_User_Affinity_Button;
                if (var_Client_ToolStrip_User_Affinity_Button != null)
                {
                    var_Client_ToolStrip_User_Affinity_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// A drop-down button whose setter only stores the reference and wires no Click. The
        /// System_Client_ menu item properties below carry their own Click wiring, and this
        /// property does not touch them.
        /// </summary>
        internal virtual ToolStripDropDownButton Client_ToolStrip_Remote_Tool_Button
        {
            get
            {
                return _Client_ToolStrip_Remote_Tool_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Client_ToolStrip_Remote_Tool_Button = value;
            }
        }

        /// <summary>
        /// A ToolStripMenuItem rather than a ToolStripButton. It still raises Click, so the same
        /// detach, store, attach sequence applies, here with
        /// System_Client_Remote_Control_Button_Click.
        /// </summary>
        internal virtual ToolStripMenuItem System_Client_Remote_Control_Button
        {
            get
            {
                return _System_Client_Remote_Control_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = System_Client_Remote_Control_Button_Click;
                ToolStripMenuItem var_System_Client_Remote_Control_Button = _System_Client_Remote_Control_Button;
                if (var_System_Client_Remote_Control_Button != null)
                {
                    var_System_Client_Remote_Control_Button.Click -= value_Click;
                }

                _System_Client_Remote_Control_Button = value;
                var_System_Client_Remote_Control_Button = _System_Client_Remote_Control_Button;
                if (var_System_Client_Remote_Control_Button != null)
                {
                    var_System_Client_Remote_Control_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Menu item bound to System_Client_MS_Remote_Desktop_Button_Click. The context menu item
        /// Clients_MS_Remote_Desktop_Button further down is bound to a different method,
        /// Clients_MS_Remote_Desktop_Button_Click.
        /// </summary>
        internal virtual ToolStripMenuItem System_Client_MS_Remote_Desktop_Button
        {
            get
            {
                return _System_Client_MS_Remote_Desktop_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = System_Client_MS_Remote_Desktop_Button_Click;
                ToolStripMenuItem var_System_Client_MS_Remote_Desktop_Button = _System_Client_MS_Remote_Desktop_Button;
                if (var_System_Client_MS_Remote_Desktop_Button != null)
                {
                    var_System_Client_MS_Remote_Desktop_Button.Click -= value_Click;
                }

                _System_Client_MS_Remote_Desktop_Button = value;
                var_System_Client_MS_Remote_Desktop_Button = _System_Client_MS_Remote_Desktop_Button;
                if (var_System_Client_MS_Remote_Desktop_Button != null)
                {
                    var_System_Client_MS_Remote_Desktop_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Separators are only held, never wired, so their setters have no subscription step and
        /// null simply clears the field.
        /// </summary>
        internal virtual ToolStripSeparator ToolStripSeparator23
        {
            get
            {
                return _ToolStripSeparator23;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator23 = value;
            }
        }

        /// <summary>
        /// Menu item bound to System_Client_Admin_Share_Button_Click. It is a separate subscription
        /// from Clients_Admin_Share_Button, so detaching one leaves the other in place.
        /// </summary>
        internal virtual ToolStripMenuItem System_Client_Admin_Share_Button
        {
            get
            {
                return _System_Client_Admin_Share_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = System_Client_Admin_Share_Button_Click;
                ToolStripMenuItem var_System_Client_Admin_Share_Button = _System_Client_Admin_Share_Button;
                if (var_System_Client_Admin_Share_Button != null)
                {
                    var_System_Client_Admin_Share_Button.Click -= value_Click;
                }

                _System_Client_Admin_Share_Button = value;
                var_System_Client_Admin_Share_Button = _System_Client_Admin_Share_Button;
                if (var_System_Client_Admin_Share_Button != null)
                {
                    var_System_Client_Admin_Share_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Menu item bound to System_Client_Registry_Button_Click. Replacing it detaches only this
        /// handler from the old item.
        /// </summary>
        internal virtual ToolStripMenuItem System_Client_Registry_Button
        {
            get
            {
                return _System_Client_Registry_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = System_Client_Registry_Button_Click;
                ToolStripMenuItem var_System_Client_Registry_Button = _System_Client_Registry_Button;
                if (var_System_Client_Registry_Button != null)
                {
                    var_System_Client_Registry_Button.Click -= value_Click;
                }

                _System_Client_Registry_Button = value;
                var_System_Client_Registry_Button = _System_Client_Registry_Button;
                if (var_System_Client_Registry_Button != null)
                {
                    var_System_Client_Registry_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Menu item bound to System_Client_Computer_Management_Button_Click. A null assignment
        /// leaves the item unwired until a non-null value is set again.
        /// </summary>
        internal virtual ToolStripMenuItem System_Client_Computer_Management_Button
        {
            get
            {
                return _System_Client_Computer_Management_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = System_Client_Computer_Management_Button_Click;
                ToolStripMenuItem var_System_Client_Computer_Management_Button = _System_Client_Computer_Management_Button;
                if (var_System_Client_Computer_Management_Button != null)
                {
                    var_System_Client_Computer_Management_Button.Click -= value_Click;
                }

                _System_Client_Computer_Management_Button = value;
                var_System_Client_Computer_Management_Button = _System_Client_Computer_Management_Button;
                if (var_System_Client_Computer_Management_Button != null)
                {
                    var_System_Client_Computer_Management_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Menu item bound to System_Client_Computer_Remote_Command_Button_Click, using the same
        /// sequence of read, detach, store, re-read and attach.
        /// </summary>
        internal virtual ToolStripMenuItem System_Client_Computer_Remote_Command_Button
        {
            get
            {
                return _System_Client_Computer_Remote_Command_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = System_Client_Computer_Remote_Command_Button_Click;
                ToolStripMenuItem var_System_Client_Computer_Remote_Command_Button = _System_Client_Computer_Remote_Command_Button;
                if (var_System_Client_Computer_Remote_Command_Button != null)
                {
                    var_System_Client_Computer_Remote_Command_Button.Click -= value_Click;
                }

                _System_Client_Computer_Remote_Command_Button = value;
                var_System_Client_Computer_Remote_Command_Button = _System_Client_Computer_Remote_Command_Button;
                if (var_System_Client_Computer_Remote_Command_Button != null)
                {
                    var_System_Client_Computer_Remote_Command_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Another separator with a pass-through setter. The number in its name is kept as it
        /// stands.
        /// </summary>
        internal virtual ToolStripSeparator ToolStripSeparator28
        {
            get
            {
                return _ToolStripSeparator28;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator28 = value;
            }
        }

        /// <summary>
        /// Menu item bound to System_Client_WOL_Button_Click. As with the other items, the delegate
        /// is rebuilt on each assignment and matched by equality when it is removed.
        /// </summary>
        internal virtual ToolStripMenuItem System_Client_WOL_Button
        {
            get
            {
                return _System_Client_WOL_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = System_Client_WOL_Button_Click;
                ToolStripMenuItem var_System_Client_WOL_Button = _System_Client_WOL_Button;
                if (var_System_Client_WOL_Button != null)
                {
                    var_System_Client_WOL_Button.Click -= value_Click;
                }

                _System_Client_WOL_Button = value;
                var_System_Client_WOL_Button = _System_Client_WOL_Button;
                if (var_System_Client_WOL_Button != null)
                {
                    var_System_Client_WOL_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Menu item bound to System_Client_Restart_Button_Click. This is distinct from both agent
        /// restart handlers, so each restart entry point is wired separately.
        /// </summary>
        internal virtual ToolStripMenuItem System_Client_Restart_Button
        {
            get
            {
                return _System_Client_Restart_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = System_Client_Restart_Button_Click;
                ToolStripMenuItem var_System_Client_Restart_Button = _System_Client_Restart_Button;
                if (var_System_Client_Restart_Button != null)
                {
                    var_System_Client_Restart_Button.Click -= value_Click;
                }

                _System_Client_Restart_Button = value;
                var_System_Client_Restart_Button = _System_Client_Restart_Button;
                if (var_System_Client_Restart_Button != null)
                {
                    var_System_Client_Restart_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Menu item bound to System_Client_Shutdown_Button_Click. Swapping the item moves this
        /// single subscription from the old item to the new one.
        /// </summary>
        internal virtual ToolStripMenuItem System_Client_Shutdown_Button
        {
            get
            {
                return _System_Client_Shutdown_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = System_Client_Shutdown_Button_Click;
                ToolStripMenuItem var_System_Client_Shutdown_Button = _System_Client_Shutdown_Button;
                if (var_System_Client_Shutdown_Button != null)
                {
                    var_System_Client_Shutdown_Button.Click -= value_Click;
                }

                _System_Client_Shutdown_Button = value;
                var_System_Client_Shutdown_Button = _System_Client_Shutdown_Button;
                if (var_System_Client_Shutdown_Button != null)
                {
                    var_System_Client_Shutdown_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Separator held without events. Assigning to it never takes part in any subscription.
        /// </summary>
        internal virtual ToolStripSeparator ToolStripSeparator27
        {
            get
            {
                return _ToolStripSeparator27;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator27 = value;
            }
        }

        /// <summary>
        /// Tool strip button bound to Client_ToolStrip_Assign_Direct_Button_Click. It is wired in
        /// the same way as the agent buttons above.
        /// </summary>
        internal virtual ToolStripButton Client_ToolStrip_Assign_Direct_Button
        {
            get
            {
                return _Client_ToolStrip_Assign_Direct_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = Client_ToolStrip_Assign_Direct_Button_Click;
                ToolStripButton var_Client_ToolStrip_Assign_Direct_Button = _Client_ToolStrip_Assign_Direct_Button;
                if (var_Client_ToolStrip_Assign_Direct_Button != null)
                {
                    var_Client_ToolStrip_Assign_Direct_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Assign_Direct_Button = value;
                var_Client_ToolStrip_Assign_Direct_Button = _Client_ToolStrip_Assign_Direct_Button;
                if (var_Client_ToolStrip_Assign_Direct_Button != null)
                {
                    var_Client_ToolStrip_Assign_Direct_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Tool strip button bound to Client_ToolStrip_Redeploy_Button_Click. Assigning the same
        /// instance again keeps exactly one subscription.
        /// </summary>
        internal virtual ToolStripButton Client_ToolStrip_Redeploy_Button
        {
            get
            {
                return _Client_ToolStrip_Redeploy_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = Client_ToolStrip_Redeploy_Button_Click;
                ToolStripButton var_Client_ToolStrip_Redeploy_Button = _Client_ToolStrip_Redeploy_Button;
                if (var_Client_ToolStrip_Redeploy_Button != null)
                {
                    var_Client_ToolStrip_Redeploy_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Redeploy_Button = value;
                var_Client_ToolStrip_Redeploy_Button = _Client_ToolStrip_Redeploy_Button;
                if (var_Client_ToolStrip_Redeploy_Button != null)
                {
                    var_Client_ToolStrip_Redeploy_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Tool strip button bound to Client_ToolStrip_Copy_Button_Click. This setter wires only
        /// Click; nothing here links it to the paste button.
        /// </summary>
        internal virtual ToolStripButton Client_ToolStrip_Copy_Button
        {
            get
            {
                return _Client_ToolStrip_Copy_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = Client_ToolStrip_Copy_Button_Click;
                ToolStripButton var_Client_ToolStrip_Copy_Button = _Client_ToolStrip_Copy_Button;
                if (var_Client_ToolStrip_Copy_Button != null)
                {
                    var_Client_ToolStrip_Copy_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Copy_Button = value;
                var_Client_ToolStrip_Copy_Button = _Client_ToolStrip_Copy_Button;
                if (var_Client_ToolStrip_Copy_Button != null)
                {
                    var_Client_ToolStrip_Copy_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Tool strip button bound to Client_ToolStrip_Paste_Button_Click, with its own independent
        /// subscription.
        /// </summary>
        internal virtual ToolStripButton Client_ToolStrip_Paste_Button
        {
            get
            {
                return _Client_ToolStrip_Paste_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = Client_ToolStrip_Paste_Button_Click;
                ToolStripButton var_Client_ToolStrip_Paste_Button = _Client_ToolStrip_Paste_Button;
                if (var_Client_ToolStrip_Paste_Button != null)
                {
                    var_Client_ToolStrip_Paste_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Paste_Button = value;
                var_Client_ToolStrip_Paste_Button = _Client_ToolStrip_Paste_Button;
                if (var_Client_ToolStrip_Paste_Button != null)
                {
                    var_Client_ToolStrip_Paste_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Separator with a pass-through setter. It wires no events, so replacing it has no effect
        /// on any handler.
        /// </summary>
        internal virtual ToolStripSeparator ToolStripSeparator24
        {
            get
            {
                return _ToolStripSeparator24;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator24 = value;
            }
        }

        /// <summary>
        /// Tool strip button bound to Client_ToolStrip_Log_Button_Click. Like the other buttons, it
        /// is detached from its old instance before the field changes.
        /// </summary>
        internal virtual ToolStripButton Client_ToolStrip_Log_Button
        {
            get
            {
                return _Client_ToolStrip_Log_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = Client_ToolStrip_Log_Button_Click;
                ToolStripButton var_Client_ToolStrip_Log_Button = _Client_ToolStrip_Log_Button;
                if (var_Client_ToolStrip_Log_Button != null)
                {
                    var_Client_ToolStrip_Log_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Log_Button = value;
                var_Client_ToolStrip_Log_Button = _Client_ToolStrip_Log_Button;
                if (var_Client_ToolStrip_Log_Button != null)
                {
                    var_Client_ToolStrip_Log_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Tool strip button bound to Client_ToolStrip_Inventory_Button_Click. This is the last
        /// tool strip button property here, and it uses the same sequence.
        /// </summary>
        internal virtual ToolStripButton Client_ToolStrip_Inventory_Button
        {
            get
            {
                return _Client_ToolStrip_Inventory_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = Client_ToolStrip_Inventory_Button_Click;
                ToolStripButton var_Client_ToolStrip_Inventory_Button = _Client_ToolStrip_Inventory_Button;
                if (var_Client_ToolStrip_Inventory_Button != null)
                {
                    var_Client_ToolStrip_Inventory_Button.Click -= value_Click;
                }

                _Client_ToolStrip_Inventory_Button = value;
                var_Client_ToolStrip_Inventory_Button = _Client_ToolStrip_Inventory_Button;
                if (var_Client_ToolStrip_Inventory_Button != null)
                {
                    var_Client_ToolStrip_Inventory_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// The only property here that wires several events. BeforeExpand, MouseDown, AfterSelect,
        /// AfterCheck and VisibleChanged all move together from the old tree view to the new one.
        /// </summary>
        internal virtual TreeView Clients_TreeView
        {
            get
            {
                return _Clients_TreeView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // All five delegates are built before any change is made, so the same objects
                // serve both removal and addition. Equality by target and method lets each removal
                // match the earlier subscription.
                TreeViewCancelEventHandler value_BeforeExpand = Clients_TreeView_BeforeExpand;
                MouseEventHandler value_MouseDown = Clients_TreeView_MouseDown;
                TreeViewEventHandler value_AfterSelect = Clients_TreeView_AfterSelect;
                // AfterCheck and VisibleChanged are bound to methods named System_TreeView_, while
                // the other three use Clients_TreeView_ names. The binding follows these method
                // names, not the property name.
                TreeViewEventHandler value_AfterCheck = System_TreeView_AfterCheck;
                System.EventHandler value_VisibleChanged = System_TreeView_VisibleChanged;
                // The local is declared with var but has the TreeView type of the field, so the
                // event accessors below resolve to TreeView's events.
                var var_Clients_TreeView = _Clients_TreeView;
                // All five events are removed from the old view as a group, so a replaced view
                // stops raising any of them into this instance. Leaving one out would keep that
                // event wired to the discarded view.
                if (var_Clients_TreeView != null)
                {
                    var_Clients_TreeView.BeforeExpand -= value_BeforeExpand;
                    var_Clients_TreeView.MouseDown -= value_MouseDown;
                    var_Clients_TreeView.AfterSelect -= value_AfterSelect;
                    var_Clients_TreeView.AfterCheck -= value_AfterCheck;
                    var_Clients_TreeView.VisibleChanged -= value_VisibleChanged;
                }

                // Storing null here leaves the tree view property empty with nothing attached,
                // because the check that follows skips all five subscriptions.
                _Clients_TreeView = value;
                var_Clients_TreeView = _Clients_TreeView;
                // Each event gets one handler from this setter, so the order of these five
                // subscriptions does not change which handler runs for any event.
                if (var_Clients_TreeView != null)
                {
                    var_Clients_TreeView.BeforeExpand += value_BeforeExpand;
                    var_Clients_TreeView.MouseDown += value_MouseDown;
                    var_Clients_TreeView.AfterSelect += value_AfterSelect;
                    var_Clients_TreeView.AfterCheck += value_AfterCheck;
                    var_Clients_TreeView.VisibleChanged += value_VisibleChanged;
                }
            }
        }

        /// <summary>
        /// The context menu strip is only stored. Its items are exposed as separate properties
        /// below, and each one wires its own Click.
        /// </summary>
        internal virtual ContextMenuStrip Clients_ContextMenu
        {
            get
            {
                return _Clients_ContextMenu;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Clients_ContextMenu = value;
            }
        }

        /// <summary>
        /// Context menu item bound to ClientsContent_Agent_Install_Button_Click, separate from the
        /// tool strip install button's handler.
        /// </summary>
        internal virtual ToolStripMenuItem ClientsContent_Agent_Install_Button
        {
            get
            {
                return _ClientsContent_Agent_Install_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = ClientsContent_Agent_Install_Button_Click;
                ToolStripMenuItem var_ClientsContent_Agent_Install_Button = _ClientsContent_Agent_Install_Button;
                if (var_ClientsContent_Agent_Install_Button != null)
                {
                    var_ClientsContent_Agent_Install_Button.Click -= value_Click;
                }

                _ClientsContent_Agent_Install_Button = value;
                var_ClientsContent_Agent_Install_Button = _ClientsContent_Agent_Install_Button;
                if (var_ClientsContent_Agent_Install_Button != null)
                {
                    var_ClientsContent_Agent_Install_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Context menu item bound to ClientsContent_Agent_Delete_Button_Click. Detaching it leaves
        /// Client_ToolStrip_Agent_Delete_Button wired.
        /// </summary>
        internal virtual ToolStripMenuItem ClientsContent_Agent_Delete_Button
        {
            get
            {
                return _ClientsContent_Agent_Delete_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = ClientsContent_Agent_Delete_Button_Click;
                ToolStripMenuItem var_ClientsContent_Agent_Delete_Button = _ClientsContent_Agent_Delete_Button;
                if (var_ClientsContent_Agent_Delete_Button != null)
                {
                    var_ClientsContent_Agent_Delete_Button.Click -= value_Click;
                }

                _ClientsContent_Agent_Delete_Button = value;
                var_ClientsContent_Agent_Delete_Button = _ClientsContent_Agent_Delete_Button;
                if (var_ClientsContent_Agent_Delete_Button != null)
                {
                    var_ClientsContent_Agent_Delete_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Context menu item bound to ClientsContent_Agent_Restart_Button_Click, the third
        /// restart-related subscription in this class.
        /// </summary>
        internal virtual ToolStripMenuItem ClientsContent_Agent_Restart_Button
        {
            get
            {
                return _ClientsContent_Agent_Restart_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = ClientsContent_Agent_Restart_Button_Click;
                ToolStripMenuItem var_ClientsContent_Agent_Restart_Button = _ClientsContent_Agent_Restart_Button;
                if (var_ClientsContent_Agent_Restart_Button != null)
                {
                    var_ClientsContent_Agent_Restart_Button.Click -= value_Click;
                }

                _ClientsContent_Agent_Restart_Button = value;
                var_ClientsContent_Agent_Restart_Button = _ClientsContent_Agent_Restart_Button;
                if (var_ClientsContent_Agent_Restart_Button != null)
                {
                    var_ClientsContent_Agent_Restart_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Context menu item bound to ClientsContent_BlackList_Button_Click, spelled with a capital
        /// L, unlike the tool strip handler.
        /// </summary>
        internal virtual ToolStripMenuItem ClientsContent_BlackList_Button
        {
            get
            {
                return _ClientsContent_BlackList_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = ClientsContent_BlackList_Button_Click;
                ToolStripMenuItem var_ClientsContent_BlackList_Button = _ClientsContent_BlackList_Button;
                if (var_ClientsContent_BlackList_Button != null)
                {
                    var_ClientsContent_BlackList_Button.Click -= value_Click;
                }

                _ClientsContent_BlackList_Button = value;
                var_ClientsContent_BlackList_Button = _ClientsContent_BlackList_Button;
                if (var_ClientsContent_BlackList_Button != null)
                {
                    var_ClientsContent_BlackList_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Context menu item bound to ClientsContent_User_Affinity_Button_Click. It is replaced
        /// independently of the tool strip affinity button.
        /// </summary>
        internal virtual ToolStripMenuItem ClientsContent_User_Affinity_Button
        {
            get
            {
                return _ClientsContent_User_Affinity_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = ClientsContent_User_Affinity_Button_Click;
                ToolStripMenuItem var_ClientsContent_User_Affinity_Button = _ClientsContent_User_Affinity_Button;
                if (var_ClientsContent_User_Affinity_Button != null)
                {
                    var_ClientsContent_User_Affinity_Button.Click -= value_Click;
                }

                _ClientsContent_User_Affinity_Button = value;
                var_ClientsContent_User_Affinity_Button = _ClientsContent_User_Affinity_Button;
                if (var_ClientsContent_User_Affinity_Button != null)
                {
                    var_ClientsContent_User_Affinity_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// A submenu item stored without any Click wiring. The remote tool items that follow are
        /// wired individually.
        /// </summary>
        internal virtual ToolStripMenuItem ClientsContent_Remote_Tools_Button
        {
            get
            {
                return _ClientsContent_Remote_Tools_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ClientsContent_Remote_Tools_Button = value;
            }
        }

        /// <summary>
        /// Context menu item bound to Clients_Remote_Button_Click, separate from
        /// System_Client_Remote_Control_Button_Click above.
        /// </summary>
        internal virtual ToolStripMenuItem Clients_Remote_Button
        {
            get
            {
                return _Clients_Remote_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = Clients_Remote_Button_Click;
                ToolStripMenuItem var_Clients_Remote_Button = _Clients_Remote_Button;
                if (var_Clients_Remote_Button != null)
                {
                    var_Clients_Remote_Button.Click -= value_Click;
                }

                _Clients_Remote_Button = value;
                var_Clients_Remote_Button = _Clients_Remote_Button;
                if (var_Clients_Remote_Button != null)
                {
                    var_Clients_Remote_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Context menu item bound to Clients_MS_Remote_Desktop_Button_Click, separate from the
        /// System_Client_ menu item with a similar name.
        /// </summary>
        internal virtual ToolStripMenuItem Clients_MS_Remote_Desktop_Button
        {
            get
            {
                return _Clients_MS_Remote_Desktop_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = Clients_MS_Remote_Desktop_Button_Click;
                ToolStripMenuItem var_Clients_MS_Remote_Desktop_Button = _Clients_MS_Remote_Desktop_Button;
                if (var_Clients_MS_Remote_Desktop_Button != null)
                {
                    var_Clients_MS_Remote_Desktop_Button.Click -= value_Click;
                }

                _Clients_MS_Remote_Desktop_Button = value;
                var_Clients_MS_Remote_Desktop_Button = _Clients_MS_Remote_Desktop_Button;
                if (var_Clients_MS_Remote_Desktop_Button != null)
                {
                    var_Clients_MS_Remote_Desktop_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Separator in the context menu group. Its setter only stores the reference.
        /// </summary>
        internal virtual ToolStripSeparator ToolStripSeparator19
        {
            get
            {
                return _ToolStripSeparator19;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator19 = value;
            }
        }

        /// <summary>
        /// Context menu item bound to Clients_Admin_Share_Button_Click. Replacing it detaches only
        /// this handler from the previous item.
        /// </summary>
        internal virtual ToolStripMenuItem Clients_Admin_Share_Button
        {
            get
            {
                return _Clients_Admin_Share_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = Clients_Admin_Share_Button_Click;
                ToolStripMenuItem var_Clients_Admin_Share_Button = _Clients_Admin_Share_Button;
                if (var_Clients_Admin_Share_Button != null)
                {
                    var_Clients_Admin_Share_Button.Click -= value_Click;
                }

                _Clients_Admin_Share_Button = value;
                var_Clients_Admin_Share_Button = _Clients_Admin_Share_Button;
                if (var_Clients_Admin_Share_Button != null)
                {
                    var_Clients_Admin_Share_Button.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// Context menu item bound to Clients_Registry_Button_Click. It follows the same detach,
        /// store, attach order as every other Click-wired property here.
        /// </summary>
        internal virtual ToolStripMenuItem Clients_Registry_Button
        {
            get
            {
                return _Clients_Registry_Button;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                System.EventHandler value_Click = Clients_Registry_Button_Click;
                ToolStripMenuItem var_Clients_Registry_Button = _Clients_Registry_Button;
                if (var_Clients_Registry_Button != null)
                {
                    var_Clients_Registry_Button.Click -= value_Click;
                }

                _Clients_Registry_Button = value;
                var_Clients_Registry_Button = _Clients_Registry_Button;
                if (var_Clients_Registry_Button != null)
                {
                    var_Clients_Registry_Button.Click += value_Click;
                }
            }
        }
    }
}
