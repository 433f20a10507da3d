/*
 * Builds an ETABS envelope load combination from a Windows Forms window that ETABS opens as a
 * plugin. Button2 reads the model's combination names into ListBox1. The four arrow buttons move
 * names between ListBox1 and ListBox2. Button4 creates a combination named by TextBox1 and adds
 * every name in ListBox2 to it with a factor of 1. The import and create handlers attach to the
 * running ETABS instance on their own, while closing the form calls Finish on the callback given
 * to setSapModel, so that call has to come first.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Diagnostics;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;


namespace EnveComboCreator
{
    [Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    public class Form1 : System.Windows.Forms.Form
    {
        /// <summary>
        /// Container for designer components. Dispose releases it only when it is not null.
        /// </summary>
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Closing is hooked before InitializeComponent. InitializeComponent then assigns every
        /// control property, and the setters of the button properties and of LinkLabel2 attach
        /// their click handlers at that moment, so no wiring is needed afterwards.
        /// </summary>
        public Form1()
        {
            Closing += Form1_Closing;



            //This call is required by the designer.
            InitializeComponent();

            //Add any initialization after the InitializeComponent() call.
        }

        //Form overrides dispose to clean up the component list.
        [System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            // The finally block makes base.Dispose run even if disposing the components throws.
            try
            {
                // A false disposing flag means the call came from the finalizer, where other
                // managed objects must not be touched.
                if (disposing && components != null)
                {
                    components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }



        /// <summary>
        /// Creates the controls and nests them: GroupBox4 holds the two lists, the arrow box, the
        /// name box and the action buttons, and GroupBox5 holds the footer labels. Layout is
        /// suspended until the end, so positions and sizes are applied in one pass. Each assignment
        /// such as Button7 = new Button goes through the matching property setter.
        /// </summary>
        [System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            GroupBox4 = new System.Windows.Forms.GroupBox();
            Button7 = new System.Windows.Forms.Button();
            Button2 = new System.Windows.Forms.Button();
            GroupBox3 = new System.Windows.Forms.GroupBox();
            Button1 = new System.Windows.Forms.Button();
            Button3 = new System.Windows.Forms.Button();
            Button6 = new System.Windows.Forms.Button();
            Button5 = new System.Windows.Forms.Button();
            Button4 = new System.Windows.Forms.Button();
            GroupBox2 = new System.Windows.Forms.GroupBox();
            ListBox2 = new System.Windows.Forms.ListBox();
            TextBox1 = new System.Windows.Forms.TextBox();
            GroupBox1 = new System.Windows.Forms.GroupBox();
            ListBox1 = new System.Windows.Forms.ListBox();
            Label1 = new System.Windows.Forms.Label();
            GroupBox5 = new System.Windows.Forms.GroupBox();
            Label2 = new System.Windows.Forms.Label();
            Label3 = new System.Windows.Forms.Label();
            Label4 = new System.Windows.Forms.Label();
            LinkLabel1 = new System.Windows.Forms.LinkLabel();
            LinkLabel2 = new System.Windows.Forms.LinkLabel();
            GroupBox4.SuspendLayout();
            GroupBox3.SuspendLayout();
            GroupBox2.SuspendLayout();
            GroupBox1.SuspendLayout();
            GroupBox5.SuspendLayout();
            SuspendLayout();
            // 
            // GroupBox4
            // 
            GroupBox4.Controls.Add(Button7);
            GroupBox4.Controls.Add(Button2);
            GroupBox4.Controls.Add(GroupBox3);
            GroupBox4.Controls.Add(Button4);
            GroupBox4.Controls.Add(GroupBox2);
            GroupBox4.Controls.Add(TextBox1);
            GroupBox4.Controls.Add(GroupBox1);
            GroupBox4.Controls.Add(Label1);
            GroupBox4.Location = new System.Drawing.Point(11, 12);
            GroupBox4.Name = "GroupBox4";
            GroupBox4.Size = new System.Drawing.Size(574, 505);
            GroupBox4.TabIndex = 19;
            GroupBox4.TabStop = false;
            // 
            // Button7
            // 
            Button7.Location = new System.Drawing.Point(257, 463);
            Button7.Name = "Button7";
            Button7.Size = new System.Drawing.Size(59, 29);
            Button7.TabIndex = 7;
            Button7.Text = "Close";
            Button7.UseVisualStyleBackColor = true;
            // 
            // Button2
            // 
            Button2.Location = new System.Drawing.Point(194, 19);
            Button2.Name = "Button2";
            Button2.Size = new System.Drawing.Size(190, 43);
            Button2.TabIndex = 1;
            Button2.Text = "Import Load Combinations from ETABS";
            Button2.UseVisualStyleBackColor = true;
            // 
            // GroupBox3
            // 
            GroupBox3.Controls.Add(Button1);
            GroupBox3.Controls.Add(Button3);
            GroupBox3.Controls.Add(Button6);
            GroupBox3.Controls.Add(Button5);
            GroupBox3.Location = new System.Drawing.Point(246, 111);
            GroupBox3.Name = "GroupBox3";
            GroupBox3.Size = new System.Drawing.Size(81, 179);
            GroupBox3.TabIndex = 13;
            GroupBox3.TabStop = false;
            // 
            // Button1
            // 
            Button1.Font = new System.Drawing.Font("Microsoft Sans Serif", 15.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, (byte)0);
            Button1.Location = new System.Drawing.Point(18, 19);
            Button1.Name = "Button1";
            Button1.Size = new System.Drawing.Size(44, 32);
            Button1.TabIndex = 2;
            Button1.Text = ">";
            Button1.UseVisualStyleBackColor = true;
            // 
            // Button3
            // 
            Button3.Font = new System.Drawing.Font("Microsoft Sans Serif", 15.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, (byte)0);
            Button3.Location = new System.Drawing.Point(18, 57);
            Button3.Name = "Button3";
            Button3.Size = new System.Drawing.Size(44, 32);
            Button3.TabIndex = 3;
            Button3.Text = ">>";
            Button3.UseVisualStyleBackColor = true;
            // 
            // Button6
            // 
            Button6.Font = new System.Drawing.Font("Microsoft Sans Serif", 15.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, (byte)0);
            Button6.Location = new System.Drawing.Point(18, 95);
            Button6.Name = "Button6";
            Button6.Size = new System.Drawing.Size(44, 32);
            Button6.TabIndex = 4;
            Button6.Text = "<";
            Button6.UseVisualStyleBackColor = true;
            // 
            // Button5
            // 
            Button5.Font = new System.Drawing.Font("Microsoft Sans Serif", 15.75f, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, (byte)0);
            Button5.Location = new System.Drawing.Point(18, 133);
            Button5.Name = "Button5";
            Button5.Size = new System.Drawing.Size(44, 32);
            Button5.TabIndex = 5;
            Button5.Text = "<<";
            Button5.UseVisualStyleBackColor = true;
            // 
            // Button4
            // 
            Button4.Location = new System.Drawing.Point(239, 403);
            Button4.Name = "Button4";
            Button4.Size = new System.Drawing.Size(95, 50);
            Button4.TabIndex = 6;
            Button4.Text = "Add Envelope Combination to ETABS";
            Button4.UseVisualStyleBackColor = true;
            // 
            // GroupBox2
            // 
            GroupBox2.Controls.Add(ListBox2);
            GroupBox2.Location = new System.Drawing.Point(333, 86);
            GroupBox2.Name = "GroupBox2";
            GroupBox2.Size = new System.Drawing.Size(223, 253);
            GroupBox2.TabIndex = 12;
            GroupBox2.TabStop = false;
            GroupBox2.Text = "Load Combinations ";
            // 
            // ListBox2
            // 
            ListBox2.FormattingEnabled = true;
            ListBox2.Location = new System.Drawing.Point(21, 20);
            ListBox2.Name = "ListBox2";
            ListBox2.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended;
            ListBox2.Size = new System.Drawing.Size(181, 212);
            ListBox2.TabIndex = 3;
            // 
            // TextBox1
            // 
            TextBox1.Location = new System.Drawing.Point(230, 377);
            TextBox1.Name = "TextBox1";
            TextBox1.Size = new System.Drawing.Size(113, 20);
            TextBox1.TabIndex = 7;
            // 
            // GroupBox1
            // 
            GroupBox1.Controls.Add(ListBox1);
            GroupBox1.Location = new System.Drawing.Point(16, 86);
            GroupBox1.Name = "GroupBox1";
            GroupBox1.Size = new System.Drawing.Size(219, 253);
            GroupBox1.TabIndex = 11;
            GroupBox1.TabStop = false;
            GroupBox1.Text = "Load Combinations froms ETABS";
            // 
            // ListBox1
            // 
            ListBox1.FormattingEnabled = true;
            ListBox1.Location = new System.Drawing.Point(18, 24);
            ListBox1.Name = "ListBox1";
            ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended;
            ListBox1.Size = new System.Drawing.Size(181, 212);
            ListBox1.Sorted = true;
            ListBox1.TabIndex = 2;
            // 
            // Label1
            // 
            Label1.AutoSize = true;
            Label1.Location = new System.Drawing.Point(207, 361);
            Label1.Name = "Label1";
            Label1.Size = new System.Drawing.Size(156, 13);
            Label1.TabIndex = 8;
            Label1.Text = "Name of Envelope Combination";
            // 
            // GroupBox5
            // 
            GroupBox5.Controls.Add(LinkLabel2);
            GroupBox5.Controls.Add(LinkLabel1);
            GroupBox5.Controls.Add(Label4);
            GroupBox5.Controls.Add(Label3);
            GroupBox5.Controls.Add(Label2);
            GroupBox5.Location = new System.Drawing.Point(11, 525);
            GroupBox5.Name = "GroupBox5";
            GroupBox5.Size = new System.Drawing.Size(574, 120);
            GroupBox5.TabIndex = 20;
            GroupBox5.TabStop = false;
            // 
            // Label2
            // 
            Label2.AutoSize = true;
            Label2.Location = new System.Drawing.Point(246, 16);
            Label2.Name = "Label2";
            Label2.Size = new System.Drawing.Size(73, 13);
            Label2.TabIndex = 0;
            Label2.Text = "Developed by";
            // 
            // Label3
            // 
            Label3.AutoSize = true;
            Label3.Location = new System.Drawing.Point(249, 33);
            Label3.Name = "Label3";
            Label3.Size = new System.Drawing.Size(65, 13);
            Label3.TabIndex = 1;
            Label3.Text = "Sample Studio";
            // 
            // Label4
            // 
            Label4.AutoSize = true;
            Label4.Location = new System.Drawing.Point(98, 58);
            Label4.Name = "Label4";
            Label4.Size = new System.Drawing.Size(391, 13);
            Label4.TabIndex = 2;
            Label4.Text = "For comments and suggestion you can contact us through the following platforms:";
            // 
            // LinkLabel1
            // 
            LinkLabel1.AutoSize = true;
            LinkLabel1.Location = new System.Drawing.Point(179, 85);
            LinkLabel1.Name = "LinkLabel1";
            LinkLabel1.Size = new System.Drawing.Size(80, 13);
            LinkLabel1.TabIndex = 3;
            LinkLabel1.TabStop = true;
            LinkLabel1.Text = "FacebookPage";
            // 
            // LinkLabel2
            // 
            LinkLabel2.AutoSize = true;
            LinkLabel2.Location = new System.Drawing.Point(317, 85);
            LinkLabel2.Name = "LinkLabel2";
            LinkLabel2.Size = new System.Drawing.Size(72, 13);
            LinkLabel2.TabIndex = 4;
            LinkLabel2.TabStop = true;
            LinkLabel2.Text = "YoutubePage";
            // 
            // Form1
            // 
            AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
            AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(594, 657);
            Controls.Add(GroupBox5);
            Controls.Add(GroupBox4);
            Name = "Form1";
            Text = "EnveComboCreator";
            GroupBox4.ResumeLayout(false);
            GroupBox4.PerformLayout();
            GroupBox3.ResumeLayout(false);
            GroupBox2.ResumeLayout(false);
            GroupBox1.ResumeLayout(false);
            GroupBox5.ResumeLayout(false);
            GroupBox5.PerformLayout();
            ResumeLayout(false);
        }

        /// <summary>
        /// Backing field for the outer box that hosts the working controls.
        /// </summary>
        private GroupBox _GroupBox4;

        /// <summary>
        /// Plain wrapper property. The Synchronized attribute locks the form instance on every get
        /// and set.
        /// </summary>
        internal virtual GroupBox GroupBox4
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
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

        private Button _Button7;

        /// <summary>
        /// The setter removes Button7_Click from the button it replaces and adds it to the new one.
        /// Reassigning therefore moves the handler instead of doubling it, and assigning null only
        /// detaches it.
        /// </summary>
        internal virtual Button Button7
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Button7;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                // A delegate to the same method on the same form compares equal to the one added
                // earlier, so the -= below removes that earlier subscription.
                EventHandler withEventsField__Button7_Click = Button7_Click;
                if (_Button7 != null)
                {
                    _Button7.Click -= withEventsField__Button7_Click;
                }

                _Button7 = value;
                if (_Button7 != null)
                {
                    _Button7.Click += withEventsField__Button7_Click;
                }
            }
        }

        private Button _Button2;

        /// <summary>
        /// Import button. Its setter wires Button2_Click the same way as the other buttons.
        /// </summary>
        internal virtual Button Button2
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Button2;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler withEventsField__Button2_Click = Button2_Click;
                if (_Button2 != null)
                {
                    _Button2.Click -= withEventsField__Button2_Click;
                }

                _Button2 = value;
                if (_Button2 != null)
                {
                    _Button2.Click += withEventsField__Button2_Click;
                }
            }
        }

        private GroupBox _GroupBox3;

        /// <summary>
        /// Small box that holds the four arrow buttons between the two lists.
        /// </summary>
        internal virtual GroupBox GroupBox3
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _GroupBox3;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox3 = value;
            }
        }

        private Button _Button1;

        /// <summary>
        /// Button1 ("&gt;") moves the first selected name from ListBox1 to ListBox2.
        /// </summary>
        internal virtual Button Button1
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Button1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler withEventsField__Button1_Click = Button1_Click;
                if (_Button1 != null)
                {
                    _Button1.Click -= withEventsField__Button1_Click;
                }

                _Button1 = value;
                if (_Button1 != null)
                {
                    _Button1.Click += withEventsField__Button1_Click;
                }
            }
        }


        private Button _Button3;

        /// <summary>
        /// Button3 ("&gt;&gt;") moves every selected name from ListBox1 to ListBox2.
        /// </summary>
        internal virtual Button Button3
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Button3;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler withEventsField__Button3_Click = Button3_Click;
                if (_Button3 != null)
                {
                    _Button3.Click -= withEventsField__Button3_Click;
                }

                _Button3 = value;
                if (_Button3 != null)
                {
                    _Button3.Click += withEventsField__Button3_Click;
                }
            }
        }


        private Button _Button6;

        /// <summary>
        /// Button6 ("&lt;") moves the first selected name back from ListBox2 to ListBox1.
        /// </summary>
        internal virtual Button Button6
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Button6;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler withEventsField__Button6_Click = Button6_Click;
                if (_Button6 != null)
                {
                    _Button6.Click -= withEventsField__Button6_Click;
                }

                _Button6 = value;
                if (_Button6 != null)
                {
                    _Button6.Click += withEventsField__Button6_Click;
                }
            }
        }


        private Button _Button5;

        /// <summary>
        /// Button5 ("&lt;&lt;") moves every selected name back from ListBox2 to ListBox1.
        /// </summary>
        internal virtual Button Button5
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Button5;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler withEventsField__Button5_Click = Button5_Click;
                if (_Button5 != null)
                {
                    _Button5.Click -= withEventsField__Button5_Click;
                }

                _Button5 = value;
                if (_Button5 != null)
                {
                    _Button5.Click += withEventsField__Button5_Click;
                }
            }
        }


        private Button _Button4;

        /// <summary>
        /// Button4 creates the combination from TextBox1 and ListBox2.
        /// </summary>
        internal virtual Button Button4
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Button4;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                EventHandler withEventsField__Button4_Click = Button4_Click;
                if (_Button4 != null)
                {
                    _Button4.Click -= withEventsField__Button4_Click;
                }

                _Button4 = value;
                if (_Button4 != null)
                {
                    _Button4.Click += withEventsField__Button4_Click;
                }
            }
        }

        private GroupBox _GroupBox2;

        internal virtual GroupBox GroupBox2
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _GroupBox2;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox2 = value;
            }
        }

        private ListBox _ListBox2;

        /// <summary>
        /// ListBox2 is not sorted, so names stay in the order they were moved in. Button4 sends
        /// them to SetCaseList in that order.
        /// </summary>
        internal virtual ListBox ListBox2
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _ListBox2;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ListBox2 = value;
            }
        }

        private TextBox _TextBox1;

        /// <summary>
        /// Holds the name used for the new combination. Button4 reads it several times, once for
        /// creation and once per member.
        /// </summary>
        internal virtual TextBox TextBox1
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _TextBox1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _TextBox1 = value;
            }
        }

        private GroupBox _GroupBox1;

        internal virtual GroupBox GroupBox1
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _GroupBox1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox1 = value;
            }
        }

        private ListBox _ListBox1;

        /// <summary>
        /// ListBox1 is sorted, so a name moved back lands in alphabetical position rather than
        /// where it was before.
        /// </summary>
        internal virtual ListBox ListBox1
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _ListBox1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _ListBox1 = value;
            }
        }

        private Label _Label1;

        internal virtual Label Label1
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label1 = value;
            }
        }

        private GroupBox _GroupBox5;

        internal virtual GroupBox GroupBox5
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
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

        private Label _Label4;

        internal virtual Label Label4
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label4;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label4 = value;
            }
        }

        private Label _Label3;

        internal virtual Label Label3
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label3;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label3 = value;
            }
        }

        private Label _Label2;

        internal virtual Label Label2
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _Label2;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _Label2 = value;
            }
        }

        private LinkLabel _LinkLabel2;

        /// <summary>
        /// The setter attaches LinkLabel2_LinkClicked to LinkClicked using the same
        /// detach-then-attach pattern as the buttons.
        /// </summary>
        internal virtual LinkLabel LinkLabel2
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _LinkLabel2;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                LinkLabelLinkClickedEventHandler withEventsField__LinkLabel2_LinkClicked = LinkLabel2_LinkClicked;
                if (_LinkLabel2 != null)
                {
                    _LinkLabel2.LinkClicked -= withEventsField__LinkLabel2_LinkClicked;
                }

                _LinkLabel2 = value;
                if (_LinkLabel2 != null)
                {
                    _LinkLabel2.LinkClicked += withEventsField__LinkLabel2_LinkClicked;
                }
            }
        }

        private LinkLabel _LinkLabel1;

        internal virtual LinkLabel LinkLabel1
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            get
            {
                return _LinkLabel1;
            }

            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                _LinkLabel1 = value;
            }
        }

        /// <summary>
        /// Status of the most recent API call. Button4 treats 0 as success.
        /// </summary>
        long ret;
        /// <summary>
        /// Filled by reference through GetNameList with the count of combination names and the name
        /// array.
        /// </summary>
        int NumberNames;
        string[] MyName;
        /// <summary>
        /// Loop counter shared as a field by the import loop and the create loop. It keeps its last
        /// value after either loop ends.
        /// </summary>
        int k;

        /// <summary>
        /// Set by setSapModel. Button2_Click and Button4_Click declare a local SapModel taken from
        /// GetObject, which hides this field inside those two methods.
        /// </summary>
        ETABSv17.cSapModel SapModel;
        /// <summary>
        /// Reassigned by each handler that attaches to the running instance.
        /// </summary>
        ETABSv17.cOAPI myETABSObject;

        // This callback is called when the plugin is started.This callback provides
        // the interface to ETABS.
        protected cPlugin ParentPluginObject;
        /// <summary>
        /// Callback received through setSapModel. Form1_Closing uses it to report that the plugin
        /// has finished.
        /// </summary>
        protected ETABSv17.cPluginCallback ISapPlugin;

        /// <summary>
        /// Only stores the reference. The parameter is never reassigned, so passing it by ref has
        /// no effect on the caller's variable.
        /// </summary>
        public void setParentPluginObject(ref cPlugin inParentPluginObject)
        {
            ParentPluginObject = inParentPluginObject;
        }

        /// <summary>
        /// Must run before the form closes, because Form1_Closing calls Finish on the callback
        /// stored here.
        /// </summary>
        public void setSapModel(ref ETABSv17.cSapModel inSapModel, ref ETABSv17.cPluginCallback inISapPlugin)
        {
            SapModel = inSapModel; // this is how the SapModel object from ETABS is saved to the plugin
            ISapPlugin = inISapPlugin;
        }

        /// <summary>
        /// Reports completion to the host with status 0 whenever the form closes, whether Button7
        /// or the window's own close box closed it.
        /// </summary>
        private void Form1_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            ISapPlugin.Finish(0);
        }
        /// <summary>
        /// Rebuilds ListBox1 from the combinations currently defined in the model and leaves out
        /// names already chosen in ListBox2.
        /// </summary>
        private void Button2_Click(object sender, EventArgs e)
        {
            // GetObject with a null path and a ProgID returns the instance already registered
            // under that ProgID. It raises an exception when none is running.
            myETABSObject = (ETABSv17.cOAPI)Interaction.GetObject(null, "CSI.ETABS.API.ETABSObject");
            ETABSv17.cSapModel SapModel = myETABSObject.SapModel;
            // GetNameList fills NumberNames and MyName from the model; ret holds the API status
            // code and is not inspected, so a failed call still reaches the loop with whatever
            // NumberNames and MyName hold.
            ret = SapModel.RespCombo.GetNameList(ref NumberNames, ref MyName);
            // Counts from 1 to NumberNames and reads MyName[k - 1], so a count of 3 reads
            // indices 0, 1 and 2. A count of zero adds nothing. The list is filled anew on each
            // import, leaving out the names already moved to ListBox2.
            ListBox1.Items.Clear();
            for (k = 1; k <= NumberNames; k++)
                if (!ListBox2.Items.Contains(MyName[k - 1]))
                    ListBox1.Items.Add(MyName[k - 1]);

            // This message is shown after the loop whatever status GetNameList returned.
            Interaction.MsgBox("Load Combinations Imported", MsgBoxStyle.Information, "ETABS Envelope Combination Creator");// My Message, My Style, My Title Text
        }

        /// <summary>
        /// Moves one name only, even when several are selected. In a MultiExtended list,
        /// SelectedItem is the selected entry with the lowest index.
        /// </summary>
        private void Button1_Click(object sender, EventArgs e)
        {
            // A SelectedIndex of -1 means nothing is selected. Nothing moves then, and a prompt is
            // shown instead.
            if (ListBox1.SelectedIndex == -1)
            {
                Interaction.MsgBox("Please select a Load Combination", MsgBoxStyle.OkOnly);
            }
            else
            {
                // The item is added before it is removed because SelectedItem is read again on the
                // next line. Removing it first would change the selection that line reads.
                ListBox2.Items.Add(ListBox1.SelectedItem);
                // Remove deletes the first entry equal to the given object.
                ListBox1.Items.Remove(ListBox1.SelectedItem);
            }
        }
        /// <summary>
        /// Creates the envelope combination and fills it from ListBox2, in the list's order.
        /// </summary>
        private void Button4_Click(object sender, EventArgs e)
        {

            // Attach to ETABS
            myETABSObject = (ETABSv17.cOAPI)Interaction.GetObject(null, "CSI.ETABS.API.ETABSObject");
            ETABSv17.cSapModel SapModel = myETABSObject.SapModel;
            string mycases;
            int isENVE = 1;
            // Creates the combination named by TextBox1 with combo type 1, which the local name
            // marks as envelope. An empty or existing name is refused, and then no members are
            // added, so an existing combination is left as it was.
            ret = SapModel.RespCombo.Add(TextBox1.Text, isENVE);
            // A nonzero status from Add stops here. No members are set and no success message is
            // shown.
            if (ret != 0)
            {
                Interaction.MsgBox(TextBox1.Text + " could not be added", MsgBoxStyle.Critical, "ETABS Envelope Combination Creator");
                return;
            }

            // Walks indices 0 to Count - 1. An empty ListBox2 skips the loop, so the combination
            // is created without members and the success message still appears.
            for (k = 0; k <= ListBox2.Items.Count - 1; k++)
            {
                // Every member is added as a load combination with scale factor 1. For example,
                // three names in ListBox2 give three SetCaseList calls, each with factor 1.
                var mytype = ETABSv17.eCNameType.LoadCombo;
                double myscale = 1;
                mycases = Conversions.ToString(ListBox2.Items[k]);
                // ret is overwritten on each pass, so only the last SetCaseList status remains in
                // it.
                ret = SapModel.RespCombo.SetCaseList(TextBox1.Text, ref mytype, mycases, myscale);
            }

            // Shown after the loop whatever values SetCaseList returned in ret.
            Interaction.MsgBox(TextBox1.Text + " has been successfully added", MsgBoxStyle.Information, "ETABS Envelope Combination Creator");// My Message, My Style, My Title Text

        }

        /// <summary>
        /// Close raises Closing, which runs Form1_Closing and calls Finish on the plugin callback.
        /// </summary>
        private void Button7_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// Moves all selected names at once. With nothing selected, only the prompt appears.
        /// </summary>
        private void Button3_Click(object sender, EventArgs e)
        {
            if (ListBox1.SelectedIndex == -1)
            {
                Interaction.MsgBox("Please select a Load Combination", MsgBoxStyle.OkOnly);
            }
            else
            {
                // Get the selected items from ListBox1
                var selectedItems = ListBox1.SelectedItems.Cast<object>().ToList();

                // Add the selected items to ListBox2
                foreach (var selectedItem in selectedItems)
                {
                    // The selection is copied into a list before this loop because each Remove
                    // changes ListBox1.SelectedItems. Enumerating that live collection while
                    // removing from it would be unreliable. Names are appended to ListBox2 in
                    // their sorted ListBox1 order.
                    ListBox2.Items.Add(selectedItem);
                    ListBox1.Items.Remove(selectedItem);
                }
            }
        }

        /// <summary>
        /// Mirror of Button1_Click in the other direction. Because ListBox1 is sorted, the returned
        /// name is placed alphabetically.
        /// </summary>
        private void Button6_Click(object sender, EventArgs e)
        {
            if (ListBox2.SelectedIndex == -1)
            {
                Interaction.MsgBox("Please select a Load Combination", MsgBoxStyle.OkOnly);
            }
            else
            {
                // The add comes before the remove for the same reason as in Button1_Click:
                // SelectedItem is read on both lines.
                ListBox1.Items.Add(ListBox2.SelectedItem);
                ListBox2.Items.Remove(ListBox2.SelectedItem);
            }
        }
        /// <summary>
        /// Mirror of Button3_Click in the other direction, with the same snapshot of the selection
        /// before removing.
        /// </summary>
        private void Button5_Click(object sender, EventArgs e)
        {
            if (ListBox2.SelectedIndex == -1)
            {
                Interaction.MsgBox("Please select a Load Combination", MsgBoxStyle.OkOnly);
            }
            else
            {
                // Get the selected items from ListBox2
                var selectedItems = ListBox2.SelectedItems.Cast<object>().ToList();

                // Add the selected items to ListBox1
                foreach (var selectedItem in selectedItems)
                {
                    // Each returned name is inserted into sorted ListBox1 at its alphabetical
                    // place. Only then is it removed from ListBox2.
                    ListBox1.Items.Add(selectedItem);
                    ListBox2.Items.Remove(selectedItem);
                }
            }
        }


        /// <summary>
        /// Passes a fixed web address to Process.Start when LinkLabel2 is clicked.
        /// </summary>
        private void LinkLabel2_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            string YoutubeLink = "https://videos.example/channel/sample";

            Process.Start(YoutubeLink);
        }
    }
}
