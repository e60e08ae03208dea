namespace JALMENO.Managed.Forms.Controls
{
    [global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
    class ResourceManagerDialog : global::System.Windows.Forms.Form
    {
        private global::System.ComponentModel.IContainer components;

        public ResourceManagerDialog()
        {
            this.InitializeComponent();
            this.Load += this.ResourceManagerDialog_Load;
            this.Button1.Click += this.Button1_Click;
            this.Button2.Click += this.Button2_Click;
            this.Button3.Click += this.Button3_Click;
            this.ComboBox1.SelectedIndexChanged += this.ComboBox1_SelectedIndexChanged;
            this.ListBox1.SelectedIndexChanged += this.ListBox1_SelectedIndexChanged;
        }
        [global::System.Diagnostics.DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && this.components != null)
                {
                    this.components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }
        [global::System.Diagnostics.DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.TableLayoutPanel1 = new global::System.Windows.Forms.TableLayoutPanel();
            this.OK_Button = new global::System.Windows.Forms.Button();
            this.Cancel_Button = new global::System.Windows.Forms.Button();
            this.Panel1 = new global::System.Windows.Forms.Panel();
            this.GroupBox1 = new global::System.Windows.Forms.GroupBox();
            this.Button3 = new global::System.Windows.Forms.Button();
            this.ListBox1 = new global::System.Windows.Forms.ListBox();
            this.ComboBox1 = new global::System.Windows.Forms.ComboBox();
            this.TableLayoutPanel2 = new global::System.Windows.Forms.TableLayoutPanel();
            this.Button1 = new global::System.Windows.Forms.Button();
            this.Button2 = new global::System.Windows.Forms.Button();
            this.RadioButton2 = new global::System.Windows.Forms.RadioButton();
            this.RadioButton1 = new global::System.Windows.Forms.RadioButton();
            this.TableLayoutPanel1.SuspendLayout();
            this.GroupBox1.SuspendLayout();
            this.TableLayoutPanel2.SuspendLayout();
            this.SuspendLayout();
            //TableLayoutPanel1
            this.TableLayoutPanel1.ColumnCount = 2;
            this.TableLayoutPanel1.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Percent, 50f));
            this.TableLayoutPanel1.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Percent, 50f));
            this.TableLayoutPanel1.Controls.Add(this.OK_Button, 0, 0);
            this.TableLayoutPanel1.Controls.Add(this.Cancel_Button, 1, 0);
            this.TableLayoutPanel1.Location = new global::System.Drawing.Point(338, 255);
            this.TableLayoutPanel1.Name = "TableLayoutPanel1";
            this.TableLayoutPanel1.RowCount = 1;
            this.TableLayoutPanel1.RowStyles.Add(new global::System.Windows.Forms.RowStyle(global::System.Windows.Forms.SizeType.Percent, 50f));
            this.TableLayoutPanel1.Size = new global::System.Drawing.Size(146, 29);
            this.TableLayoutPanel1.TabIndex = 0;
            //OK_Button
            this.OK_Button.Anchor = global::System.Windows.Forms.AnchorStyles.None;
            this.OK_Button.DialogResult = global::System.Windows.Forms.DialogResult.OK;
            this.OK_Button.Location = new global::System.Drawing.Point(3, 3);
            this.OK_Button.Name = "OK_Button";
            this.OK_Button.Size = new global::System.Drawing.Size(67, 23);
            this.OK_Button.TabIndex = 0;
            this.OK_Button.Text = "OK";
            //Cancel_Button
            this.Cancel_Button.Anchor = global::System.Windows.Forms.AnchorStyles.None;
            this.Cancel_Button.DialogResult = global::System.Windows.Forms.DialogResult.Cancel;
            this.Cancel_Button.Location = new global::System.Drawing.Point(76, 3);
            this.Cancel_Button.Name = "Cancel_Button";
            this.Cancel_Button.Size = new global::System.Drawing.Size(67, 23);
            this.Cancel_Button.TabIndex = 1;
            this.Cancel_Button.Text = "Cancel";
            //Panel1
            this.Panel1.Location = new global::System.Drawing.Point(243, 15);
            this.Panel1.Name = "Panel1";
            this.Panel1.Size = new global::System.Drawing.Size(241, 234);
            this.Panel1.TabIndex = 1;
            //GroupBox1
            this.GroupBox1.Controls.Add(this.Button3);
            this.GroupBox1.Controls.Add(this.ListBox1);
            this.GroupBox1.Controls.Add(this.ComboBox1);
            this.GroupBox1.Controls.Add(this.TableLayoutPanel2);
            this.GroupBox1.Controls.Add(this.RadioButton2);
            this.GroupBox1.Controls.Add(this.RadioButton1);
            this.GroupBox1.Location = new global::System.Drawing.Point(12, 15);
            this.GroupBox1.Name = "GroupBox1";
            this.GroupBox1.Size = new global::System.Drawing.Size(225, 234);
            this.GroupBox1.TabIndex = 2;
            this.GroupBox1.TabStop = false;
            this.GroupBox1.Text = "GroupBox1";
            //Button3
            this.Button3.Location = new global::System.Drawing.Point(26, 201);
            this.Button3.Name = "Button3";
            this.Button3.Size = new global::System.Drawing.Size(67, 23);
            this.Button3.TabIndex = 7;
            this.Button3.Text = "I&mport";
            //ListBox1
            this.ListBox1.FormattingEnabled = true;
            this.ListBox1.Location = new global::System.Drawing.Point(26, 139);
            this.ListBox1.Name = "ListBox1";
            this.ListBox1.Size = new global::System.Drawing.Size(146, 56);
            this.ListBox1.TabIndex = 6;
            //ComboBox1
            this.ComboBox1.DropDownStyle = global::System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.ComboBox1.FormattingEnabled = true;
            this.ComboBox1.Location = new global::System.Drawing.Point(26, 112);
            this.ComboBox1.Name = "ComboBox1";
            this.ComboBox1.Size = new global::System.Drawing.Size(146, 21);
            this.ComboBox1.TabIndex = 5;
            //TableLayoutPanel2
            this.TableLayoutPanel2.ColumnCount = 2;
            this.TableLayoutPanel2.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Percent, 50f));
            this.TableLayoutPanel2.ColumnStyles.Add(new global::System.Windows.Forms.ColumnStyle(global::System.Windows.Forms.SizeType.Percent, 50f));
            this.TableLayoutPanel2.Controls.Add(this.Button1, 0, 0);
            this.TableLayoutPanel2.Controls.Add(this.Button2, 1, 0);
            this.TableLayoutPanel2.Location = new global::System.Drawing.Point(26, 42);
            this.TableLayoutPanel2.Name = "TableLayoutPanel2";
            this.TableLayoutPanel2.RowCount = 1;
            this.TableLayoutPanel2.RowStyles.Add(new global::System.Windows.Forms.RowStyle(global::System.Windows.Forms.SizeType.Percent, 50f));
            this.TableLayoutPanel2.Size = new global::System.Drawing.Size(146, 29);
            this.TableLayoutPanel2.TabIndex = 4;
            //Button1
            this.Button1.Anchor = global::System.Windows.Forms.AnchorStyles.None;
            this.Button1.Location = new global::System.Drawing.Point(3, 3);
            this.Button1.Name = "Button1";
            this.Button1.Size = new global::System.Drawing.Size(67, 23);
            this.Button1.TabIndex = 0;
            this.Button1.Text = "I&mport";
            //Button2
            this.Button2.Anchor = global::System.Windows.Forms.AnchorStyles.None;
            this.Button2.Location = new global::System.Drawing.Point(76, 3);
            this.Button2.Name = "Button2";
            this.Button2.Size = new global::System.Drawing.Size(67, 23);
            this.Button2.TabIndex = 1;
            this.Button2.Text = "Clear";
            //RadioButton2
            this.RadioButton2.AutoSize = true;
            this.RadioButton2.Location = new global::System.Drawing.Point(6, 88);
            this.RadioButton2.Name = "RadioButton2";
            this.RadioButton2.Size = new global::System.Drawing.Size(126, 17);
            this.RadioButton2.TabIndex = 3;
            this.RadioButton2.Text = "&Project Resource File";
            this.RadioButton2.UseVisualStyleBackColor = true;
            //RadioButton1
            this.RadioButton1.AutoSize = true;
            this.RadioButton1.Checked = true;
            this.RadioButton1.Location = new global::System.Drawing.Point(6, 19);
            this.RadioButton1.Name = "RadioButton1";
            this.RadioButton1.Size = new global::System.Drawing.Size(100, 17);
            this.RadioButton1.TabIndex = 0;
            this.RadioButton1.TabStop = true;
            this.RadioButton1.Text = "&Local Resource";
            this.RadioButton1.UseVisualStyleBackColor = true;
            //ResourceManagerDialog
            this.AcceptButton = this.OK_Button;
            this.AutoScaleDimensions = new global::System.Drawing.SizeF(6f, 13f);
            this.AutoScaleMode = global::System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.Cancel_Button;
            this.ClientSize = new global::System.Drawing.Size(496, 294);
            this.Controls.Add(this.GroupBox1);
            this.Controls.Add(this.Panel1);
            this.Controls.Add(this.TableLayoutPanel1);
            this.FormBorderStyle = global::System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MaximumSize = new global::System.Drawing.Size(502, 322);
            this.MinimizeBox = false;
            this.MinimumSize = new global::System.Drawing.Size(502, 322);
            this.Name = "ResourceManagerDialog";
            this.ShowInTaskbar = false;
            this.SizeGripStyle = global::System.Windows.Forms.SizeGripStyle.Hide;
            this.StartPosition = global::System.Windows.Forms.FormStartPosition.CenterParent;
            this.Text = "ResourceManagerDialog";
            this.TableLayoutPanel1.ResumeLayout(false);
            this.GroupBox1.ResumeLayout(false);
            this.GroupBox1.PerformLayout();
            this.TableLayoutPanel2.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        internal virtual global::System.Windows.Forms.TableLayoutPanel TableLayoutPanel1
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._TableLayoutPanel1;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._TableLayoutPanel1 = value;
            }
        }

        private global::System.Windows.Forms.TableLayoutPanel _TableLayoutPanel1;

        internal virtual global::System.Windows.Forms.Button OK_Button
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._OK_Button;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._OK_Button = value;
            }
        }

        private global::System.Windows.Forms.Button _OK_Button;

        internal virtual global::System.Windows.Forms.Button Cancel_Button
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Cancel_Button;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Cancel_Button = value;
            }
        }

        private global::System.Windows.Forms.Button _Cancel_Button;

        internal virtual global::System.Windows.Forms.Panel Panel1
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Panel1;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Panel1 = value;
            }
        }

        private global::System.Windows.Forms.Panel _Panel1;

        internal virtual global::System.Windows.Forms.GroupBox GroupBox1
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._GroupBox1;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._GroupBox1 = value;
            }
        }

        private global::System.Windows.Forms.GroupBox _GroupBox1;

        internal virtual global::System.Windows.Forms.RadioButton RadioButton1
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._RadioButton1;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._RadioButton1 = value;
            }
        }

        private global::System.Windows.Forms.RadioButton _RadioButton1;

        internal virtual global::System.Windows.Forms.RadioButton RadioButton2
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._RadioButton2;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._RadioButton2 = value;
            }
        }

        private global::System.Windows.Forms.RadioButton _RadioButton2;

        internal virtual global::System.Windows.Forms.Button Button3
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Button3;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Button3 = value;
            }
        }

        private global::System.Windows.Forms.Button _Button3;

        internal virtual global::System.Windows.Forms.ListBox ListBox1
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._ListBox1;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._ListBox1 = value;
            }
        }

        private global::System.Windows.Forms.ListBox _ListBox1;

        internal virtual global::System.Windows.Forms.ComboBox ComboBox1
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._ComboBox1;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._ComboBox1 = value;
            }
        }

        private global::System.Windows.Forms.ComboBox _ComboBox1;

        internal virtual global::System.Windows.Forms.TableLayoutPanel TableLayoutPanel2
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._TableLayoutPanel2;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._TableLayoutPanel2 = value;
            }
        }

        private global::System.Windows.Forms.TableLayoutPanel _TableLayoutPanel2;

        internal virtual global::System.Windows.Forms.Button Button1
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Button1;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Button1 = value;
            }
        }

        private global::System.Windows.Forms.Button _Button1;

        internal virtual global::System.Windows.Forms.Button Button2
        {
            [global::System.Diagnostics.DebuggerNonUserCode()]
            get
            {
                return this._Button2;
            }
            [global::System.Diagnostics.DebuggerNonUserCode()]
            [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            set
            {
                this._Button2 = value;
            }
        }

        private global::System.Windows.Forms.Button _Button2;
        // The .resx files in the current folder and its subfolders, as paths relative to it.
        private global::System.Collections.Generic.List<string> GetresourceFiles()
        {
            global::System.Collections.Generic.List<string> resourceFiles = new global::System.Collections.Generic.List<string>();
            foreach (string file in global::System.IO.Directory.GetFiles(".", "*.resx", global::System.IO.SearchOption.AllDirectories))
            {
                resourceFiles.Add(file.Substring(2));
            }
            return resourceFiles;
        }

        private global::System.Collections.Generic.List<string> GetResources(string ResourceFile)
        {
            global::System.Collections.Generic.List<string> resources = new global::System.Collections.Generic.List<string>();
            foreach (global::System.Resources.ResXDataNode node in this.GetResourceNodes(ResourceFile))
            {
                resources.Add(node.Name);
            }
            return resources;
        }

        // The entries of a .resx file as they stand in it, without creating their values.
        private global::System.Collections.Generic.List<global::System.Resources.ResXDataNode> GetResourceNodes(string ResourceFile)
        {
            global::System.Collections.Generic.List<global::System.Resources.ResXDataNode> nodes = new global::System.Collections.Generic.List<global::System.Resources.ResXDataNode>();
            using (global::System.Resources.ResXResourceReader reader = new global::System.Resources.ResXResourceReader(ResourceFile))
            {
                reader.UseResXDataNodes = true;
                foreach (global::System.Collections.DictionaryEntry entry in reader)
                {
                    nodes.Add((global::System.Resources.ResXDataNode)entry.Value);
                }
            }
            return nodes;
        }

        // The image file picked in an OpenFileDialog, or null when it is cancelled.
        private string PickImageFile()
        {
            using (global::System.Windows.Forms.OpenFileDialog dialog = new global::System.Windows.Forms.OpenFileDialog())
            {
                dialog.Filter = "Image files|*.bmp;*.gif;*.jpg;*.jpeg;*.png;*.ico;*.tif;*.tiff|All files|*.*";
                return dialog.ShowDialog(this) == global::System.Windows.Forms.DialogResult.OK ? dialog.FileName : null;
            }
        }

        private void ResourceManagerDialog_Load(object sender, global::System.EventArgs e)
        {
            this.ComboBox1.Items.AddRange(this.GetresourceFiles().ToArray());
        }

        // Local Resource: Import...
        private void Button1_Click(object sender, global::System.EventArgs e)
        {
            string file = this.PickImageFile();
            if (file != null)
            {
                this.Panel1.BackgroundImage = global::System.Drawing.Image.FromFile(file);
            }
        }

        // Local Resource: Clear
        private void Button2_Click(object sender, global::System.EventArgs e)
        {
            this.Panel1.BackgroundImage = null;
        }

        // Project Resource File: Import... adds the picked image to the chosen .resx, named after the file.
        private void Button3_Click(object sender, global::System.EventArgs e)
        {
            string resourceFile = (string)this.ComboBox1.SelectedItem;
            if (resourceFile == null)
            {
                return;
            }
            string file = this.PickImageFile();
            if (file == null)
            {
                return;
            }
            string name = global::System.IO.Path.GetFileNameWithoutExtension(file);
            global::System.Collections.Generic.List<global::System.Resources.ResXDataNode> nodes = this.GetResourceNodes(resourceFile);
            using (global::System.Drawing.Image image = global::System.Drawing.Image.FromFile(file))
            using (global::System.Resources.ResXResourceWriter writer = new global::System.Resources.ResXResourceWriter(resourceFile))
            {
                foreach (global::System.Resources.ResXDataNode node in nodes)
                {
                    if (node.Name != name)
                    {
                        writer.AddResource(node);
                    }
                }
                writer.AddResource(name, image);
            }
            this.ComboBox1_SelectedIndexChanged(sender, e);
        }

        private void ComboBox1_SelectedIndexChanged(object sender, global::System.EventArgs e)
        {
            this.ListBox1.Items.Clear();
            this.ListBox1.Items.AddRange(this.GetResources((string)this.ComboBox1.SelectedItem).ToArray());
        }

        // Shows the chosen resource in the preview when it is an image.
        private void ListBox1_SelectedIndexChanged(object sender, global::System.EventArgs e)
        {
            if (this.ListBox1.SelectedItem == null)
            {
                return;
            }
            using (global::System.Resources.ResXResourceSet resources = new global::System.Resources.ResXResourceSet((string)this.ComboBox1.SelectedItem))
            {
                this.Panel1.BackgroundImage = resources.GetObject((string)this.ListBox1.SelectedItem) as global::System.Drawing.Image;
            }
        }
    }
}
