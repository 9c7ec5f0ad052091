/*
 * Provides the form for managing the plugin's shared variable list. The caller binds the read-only
 * grid to that list and fills the log box. The side panel builds a new variable, checks it, and
 * appends it to the shared list. The grid's context menu removes the selected rows or restores
 * every default through the plugin's static helpers. The integer settings panel is enabled only
 * while the Integer type is selected.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Text;
using System.Windows.Forms;

namespace VariableKeyboard
{
    public class SettingsDialog : System.Windows.Forms.Form
    {
        private System.ComponentModel.IContainer components;
        public System.Windows.Forms.DataGridView Variables_DataGridView;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.ComboBox VariableType_ComboBox;
        private System.Windows.Forms.GroupBox IntegerVariableGroupBox;
        private System.Windows.Forms.NumericUpDown IncreaseValue_NumericUpDown;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.ComboBox FindMethod_ComboBox;
        private System.Windows.Forms.TextBox VariableValue_TextBox;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.TextBox VariableName_Text;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Button Create_Button;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip1;
        private System.Windows.Forms.ToolStripMenuItem deleteSelectedToolStripMenuItem;
        private System.Windows.Forms.TextBox textBox1;
        public System.Windows.Forms.TextBox ReplaceLog_TextBox;
        private System.Windows.Forms.ToolStripMenuItem restoreDefaultValuesToolStripMenuItem;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;

        /// <summary>
        /// Disposes the designer-created container, which owns the context menu.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds and lays out the controls. The order of the combo box items matters: String at 0
        /// and Integer at 1, then Contains, Match and RegularExpression at 0, 1 and 2.
        /// IsIntegerVariable and Create_Button_Click rely on these indexes.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(SettingsDialog));
            this.Variables_DataGridView = new System.Windows.Forms.DataGridView();
            this.contextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.restoreDefaultValuesToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.deleteSelectedToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.Create_Button = new System.Windows.Forms.Button();
            this.VariableValue_TextBox = new System.Windows.Forms.TextBox();
            this.label3 = new System.Windows.Forms.Label();
            this.VariableName_Text = new System.Windows.Forms.TextBox();
            this.label2 = new System.Windows.Forms.Label();
            this.FindMethod_ComboBox = new System.Windows.Forms.ComboBox();
            this.label6 = new System.Windows.Forms.Label();
            this.IntegerVariableGroupBox = new System.Windows.Forms.GroupBox();
            this.label5 = new System.Windows.Forms.Label();
            this.label4 = new System.Windows.Forms.Label();
            this.IncreaseValue_NumericUpDown = new System.Windows.Forms.NumericUpDown();
            this.label1 = new System.Windows.Forms.Label();
            this.VariableType_ComboBox = new System.Windows.Forms.ComboBox();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.textBox1 = new System.Windows.Forms.TextBox();
            this.ReplaceLog_TextBox = new System.Windows.Forms.TextBox();
            ((System.ComponentModel.ISupportInitialize)(this.Variables_DataGridView)).BeginInit();
            this.contextMenuStrip1.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.IntegerVariableGroupBox.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.IncreaseValue_NumericUpDown)).BeginInit();
            this.groupBox2.SuspendLayout();
            this.SuspendLayout();
            // 
            // Variables_DataGridView
            // 
            this.Variables_DataGridView.AllowUserToAddRows = false;
            this.Variables_DataGridView.BackgroundColor = System.Drawing.SystemColors.Control;
            this.Variables_DataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.Variables_DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.Variables_DataGridView.ContextMenuStrip = this.contextMenuStrip1;
            this.Variables_DataGridView.Dock = System.Windows.Forms.DockStyle.Fill;
            this.Variables_DataGridView.Location = new System.Drawing.Point(3, 16);
            this.Variables_DataGridView.Name = "Variables_DataGridView";
            this.Variables_DataGridView.ReadOnly = true;
            this.Variables_DataGridView.ShowEditingIcon = false;
            this.Variables_DataGridView.Size = new System.Drawing.Size(416, 261);
            this.Variables_DataGridView.TabIndex = 0;
            // 
            // contextMenuStrip1
            // 
            this.contextMenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.restoreDefaultValuesToolStripMenuItem,
            this.toolStripSeparator1,
            this.deleteSelectedToolStripMenuItem});
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Size = new System.Drawing.Size(190, 54);
            // 
            // restoreDefaultValuesToolStripMenuItem
            // 
            this.restoreDefaultValuesToolStripMenuItem.Name = "restoreDefaultValuesToolStripMenuItem";
            this.restoreDefaultValuesToolStripMenuItem.Size = new System.Drawing.Size(189, 22);
            this.restoreDefaultValuesToolStripMenuItem.Text = "Restore default values";
            this.restoreDefaultValuesToolStripMenuItem.Click += new System.EventHandler(this.restoreDefaultValuesToolStripMenuItem_Click);
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new System.Drawing.Size(186, 6);
            // 
            // deleteSelectedToolStripMenuItem
            // 
            this.deleteSelectedToolStripMenuItem.Name = "deleteSelectedToolStripMenuItem";
            this.deleteSelectedToolStripMenuItem.Size = new System.Drawing.Size(189, 22);
            this.deleteSelectedToolStripMenuItem.Text = "Remove selected";
            this.deleteSelectedToolStripMenuItem.Click += new System.EventHandler(this.deleteSelectedToolStripMenuItem_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.Create_Button);
            this.groupBox1.Controls.Add(this.VariableValue_TextBox);
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.VariableName_Text);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.FindMethod_ComboBox);
            this.groupBox1.Controls.Add(this.label6);
            this.groupBox1.Controls.Add(this.IntegerVariableGroupBox);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Controls.Add(this.VariableType_ComboBox);
            this.groupBox1.Location = new System.Drawing.Point(440, 12);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(229, 280);
            this.groupBox1.TabIndex = 1;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Add a new variable";
            // 
            // Create_Button
            // 
            this.Create_Button.Location = new System.Drawing.Point(49, 247);
            this.Create_Button.Name = "Create_Button";
            this.Create_Button.Size = new System.Drawing.Size(134, 23);
            this.Create_Button.TabIndex = 13;
            this.Create_Button.Text = "Create Variable";
            this.Create_Button.UseVisualStyleBackColor = true;
            this.Create_Button.Click += new System.EventHandler(this.Create_Button_Click);
            // 
            // VariableValue_TextBox
            // 
            this.VariableValue_TextBox.Location = new System.Drawing.Point(95, 103);
            this.VariableValue_TextBox.Name = "VariableValue_TextBox";
            this.VariableValue_TextBox.Size = new System.Drawing.Size(125, 20);
            this.VariableValue_TextBox.TabIndex = 12;
            this.VariableValue_TextBox.TextChanged += new System.EventHandler(this.VariableValue_TextBox_TextChanged);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(10, 106);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(77, 13);
            this.label3.TabIndex = 11;
            this.label3.Text = "Variable value:";
            // 
            // VariableName_Text
            // 
            this.VariableName_Text.Location = new System.Drawing.Point(95, 77);
            this.VariableName_Text.Name = "VariableName_Text";
            this.VariableName_Text.Size = new System.Drawing.Size(125, 20);
            this.VariableName_Text.TabIndex = 10;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(10, 80);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(77, 13);
            this.label2.TabIndex = 9;
            this.label2.Text = "Variable name:";
            // 
            // FindMethod_ComboBox
            // 
            this.FindMethod_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.FindMethod_ComboBox.FormattingEnabled = true;
            this.FindMethod_ComboBox.Items.AddRange(new object[] {
            "Contains",
            "Match",
            "RegularExpression"});
            this.FindMethod_ComboBox.Location = new System.Drawing.Point(117, 49);
            this.FindMethod_ComboBox.Name = "FindMethod_ComboBox";
            this.FindMethod_ComboBox.Size = new System.Drawing.Size(103, 21);
            this.FindMethod_ComboBox.TabIndex = 8;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(10, 53);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(79, 13);
            this.label6.TabIndex = 7;
            this.label6.Text = "Replace when:";
            // 
            // IntegerVariableGroupBox
            // 
            this.IntegerVariableGroupBox.Controls.Add(this.label5);
            this.IntegerVariableGroupBox.Controls.Add(this.label4);
            this.IntegerVariableGroupBox.Controls.Add(this.IncreaseValue_NumericUpDown);
            this.IntegerVariableGroupBox.Enabled = false;
            this.IntegerVariableGroupBox.Location = new System.Drawing.Point(6, 137);
            this.IntegerVariableGroupBox.Name = "IntegerVariableGroupBox";
            this.IntegerVariableGroupBox.Size = new System.Drawing.Size(214, 101);
            this.IntegerVariableGroupBox.TabIndex = 6;
            this.IntegerVariableGroupBox.TabStop = false;
            this.IntegerVariableGroupBox.Text = "Integer Variable Properties";
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(12, 26);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(196, 26);
            this.label5.TabIndex = 2;
            this.label5.Text = "Change the following value from 0 to\r\nincrease or decrease the variable value.";
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(12, 70);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(94, 13);
            this.label4.TabIndex = 1;
            this.label4.Text = "Increase value by:";
            // 
            // IncreaseValue_NumericUpDown
            // 
            this.IncreaseValue_NumericUpDown.Location = new System.Drawing.Point(111, 68);
            this.IncreaseValue_NumericUpDown.Maximum = new decimal(new int[] {
            2147483647,
            0,
            0,
            0});
            this.IncreaseValue_NumericUpDown.Minimum = new decimal(new int[] {
            2147483647,
            0,
            0,
            -2147483648});
            this.IncreaseValue_NumericUpDown.Name = "IncreaseValue_NumericUpDown";
            this.IncreaseValue_NumericUpDown.Size = new System.Drawing.Size(97, 20);
            this.IncreaseValue_NumericUpDown.TabIndex = 0;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(10, 26);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(103, 13);
            this.label1.TabIndex = 1;
            this.label1.Text = "Select variable type:";
            // 
            // VariableType_ComboBox
            // 
            this.VariableType_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.VariableType_ComboBox.FormattingEnabled = true;
            this.VariableType_ComboBox.Items.AddRange(new object[] {
            "String",
            "Integer"});
            this.VariableType_ComboBox.Location = new System.Drawing.Point(117, 22);
            this.VariableType_ComboBox.Name = "VariableType_ComboBox";
            this.VariableType_ComboBox.Size = new System.Drawing.Size(103, 21);
            this.VariableType_ComboBox.TabIndex = 0;
            this.VariableType_ComboBox.SelectedIndexChanged += new System.EventHandler(this.VariableType_ComboBox_SelectedIndexChanged);
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.Variables_DataGridView);
            this.groupBox2.Location = new System.Drawing.Point(12, 12);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(422, 280);
            this.groupBox2.TabIndex = 2;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "Variables";
            // 
            // textBox1
            // 
            this.textBox1.Location = new System.Drawing.Point(12, 307);
            this.textBox1.Multiline = true;
            this.textBox1.Name = "textBox1";
            this.textBox1.ReadOnly = true;
            this.textBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.textBox1.Size = new System.Drawing.Size(377, 207);
            this.textBox1.TabIndex = 5;
            this.textBox1.Text = resources.GetString("textBox1.Text");
            // 
            // ReplaceLog_TextBox
            // 
            this.ReplaceLog_TextBox.BackColor = System.Drawing.Color.Black;
            this.ReplaceLog_TextBox.ForeColor = System.Drawing.Color.White;
            this.ReplaceLog_TextBox.Location = new System.Drawing.Point(395, 307);
            this.ReplaceLog_TextBox.Multiline = true;
            this.ReplaceLog_TextBox.Name = "ReplaceLog_TextBox";
            this.ReplaceLog_TextBox.ReadOnly = true;
            this.ReplaceLog_TextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical;
            this.ReplaceLog_TextBox.Size = new System.Drawing.Size(274, 207);
            this.ReplaceLog_TextBox.TabIndex = 6;
            this.ReplaceLog_TextBox.Text = "No log generated yet.\r\n";
            // 
            // SettingsDialog
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(678, 526);
            this.Controls.Add(this.ReplaceLog_TextBox);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.textBox1);
            this.Controls.Add(this.groupBox1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "SettingsDialog";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "VariableKeyboard - Settings";
            ((System.ComponentModel.ISupportInitialize)(this.Variables_DataGridView)).EndInit();
            this.contextMenuStrip1.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.IntegerVariableGroupBox.ResumeLayout(false);
            this.IntegerVariableGroupBox.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.IncreaseValue_NumericUpDown)).EndInit();
            this.groupBox2.ResumeLayout(false);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        public SettingsDialog()
        {
            InitializeComponent();

            // These are set after InitializeComponent, so SelectedIndexChanged fires and sets the
            // panel state. Index 0 (String) leaves the integer panel disabled.
            VariableType_ComboBox.SelectedIndex = 0;
            FindMethod_ComboBox.SelectedIndex = 0;
        }


        /// <summary>
        /// True for any index above 0, which with two items means "Integer".
        /// </summary>
        private bool IsIntegerVariable
        {
            get
            {
                return (VariableType_ComboBox.SelectedIndex > 0);
            }
        }

        private void VariableType_ComboBox_SelectedIndexChanged(object sender, EventArgs e)
        {
            IntegerVariableGroupBox.Enabled = IsIntegerVariable;

            // Seeds a value that parses. Setting Text raises TextChanged, and that validation
            // passes.
            if (IsIntegerVariable) VariableValue_TextBox.Text = "0";
        }

        private void VariableValue_TextBox_TextChanged(object sender, EventArgs e)
        {
            if (IsIntegerVariable)
            {
                try
                {
                    // The parsed result is thrown away; this only checks the text. Input such as
                    // "12a" or "" throws, shows the message and resets the text to "0". That reset
                    // runs this handler again, and "0" parses.
                    Convert.ToInt32(VariableValue_TextBox.Text);
                }
                catch
                {
                    MessageBox.Show("This value is not an integer!", "Value is not an integer", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    VariableValue_TextBox.Text = "0";
                }
            }
        }

        private void Create_Button_Click(object sender, EventArgs e)
        {
            // The checks run in order: empty integer value, empty name, then duplicate name. The
            // first one that fails shows its message and returns without adding anything.
            if (IsIntegerVariable && VariableValue_TextBox.TextLength == 0)
            {
                MessageBox.Show("An integer variable value cannot be empty. Set '0' for default value.", "Integer variable value is empty", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }
            else if(VariableName_Text.TextLength == 0)
            {
                MessageBox.Show("Variable name is empty. Empty variable names cannot be added", "Empty variable name", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                return;
            }
            else if (VariableKeyboard.ContainsVariableName(VariableName_Text.Text))
            {
                MessageBox.Show("This variable already exists, please write another variable name.", "Variable already exists", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }

            KeyboardVariable.KeyboardVariableValue value;
                
            // The spinner's decimal value is cast to int. Its decimal places stay at the default
            // of zero, so the value is whole.
            if (IsIntegerVariable) value = new KeyboardVariable.IntegerValue(Convert.ToInt32(VariableValue_TextBox.Text), (int)IncreaseValue_NumericUpDown.Value);
            else value = new KeyboardVariable.StringValue(VariableValue_TextBox.Text);

            // The list item "Match" (index 1) maps to Whole. With no selection, the preset
            // Contains stays in place.
            KeyboardVariable.FindMethods method = KeyboardVariable.FindMethods.Contains;
            switch(FindMethod_ComboBox.SelectedIndex)
            {
                case 0:
                    method = KeyboardVariable.FindMethods.Contains; break;
                case 1:
                    method = KeyboardVariable.FindMethods.Whole; break;
                case 2:
                    method = KeyboardVariable.FindMethods.RegularExpression; break;
            }

            KeyboardVariable keyboardVariable = new KeyboardVariable(VariableName_Text.Text, value, method);

            // Adding to the BindingList notifies the bound grid. Invalidate then forces a repaint.
            VariableKeyboard.keyboardVariables.Add(keyboardVariable);
            Variables_DataGridView.Invalidate();
        }

        private void deleteSelectedToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // SelectedRows only holds rows selected as a whole, for example through the row
            // header. Cells selected on their own remove nothing.
            foreach (DataGridViewRow row in Variables_DataGridView.SelectedRows)
            {
                // Removing the variable from the shared BindingList also drops its row from the
                // bound grid.
                VariableKeyboard.keyboardVariables.Remove((KeyboardVariable)row.DataBoundItem);
            }
        }

        private void restoreDefaultValuesToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // The helper asks for confirmation before it resets any value.
            VariableKeyboard.RestoreDefaultVariableValues();
        }
    }
}
