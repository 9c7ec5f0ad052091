namespace PickyRecorder
{
    partial class SettingsDialog
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.label2 = new System.Windows.Forms.Label();
            this.Delay = new System.Windows.Forms.CheckBox();
            this.StartProcessBox = new System.Windows.Forms.CheckBox();
            this.KeyUpBox = new System.Windows.Forms.CheckBox();
            this.KeyDownBox = new System.Windows.Forms.CheckBox();
            this.MouseEventBox = new System.Windows.Forms.CheckBox();
            this.MousePositionBox = new System.Windows.Forms.CheckBox();
            this.Save_Button = new System.Windows.Forms.Button();
            this.FilteredEventsType = new System.Windows.Forms.ComboBox();
            this.label1 = new System.Windows.Forms.Label();
            this.InfoLabel = new System.Windows.Forms.Label();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.Delay);
            this.groupBox1.Controls.Add(this.StartProcessBox);
            this.groupBox1.Controls.Add(this.KeyUpBox);
            this.groupBox1.Controls.Add(this.KeyDownBox);
            this.groupBox1.Controls.Add(this.MouseEventBox);
            this.groupBox1.Controls.Add(this.MousePositionBox);
            this.groupBox1.Location = new System.Drawing.Point(12, 9);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(315, 103);
            this.groupBox1.TabIndex = 0;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "Filter Events";
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(13, 21);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(199, 13);
            this.label2.TabIndex = 6;
            this.label2.Text = "Check events you wish to be filtered out:";
            // 
            // Delay
            // 
            this.Delay.AutoSize = true;
            this.Delay.Location = new System.Drawing.Point(201, 74);
            this.Delay.Name = "Delay";
            this.Delay.Size = new System.Drawing.Size(53, 17);
            this.Delay.TabIndex = 5;
            this.Delay.Text = "Delay";
            this.Delay.UseVisualStyleBackColor = true;
            // 
            // StartProcessBox
            // 
            this.StartProcessBox.AutoSize = true;
            this.StartProcessBox.Location = new System.Drawing.Point(201, 51);
            this.StartProcessBox.Name = "StartProcessBox";
            this.StartProcessBox.Size = new System.Drawing.Size(89, 17);
            this.StartProcessBox.TabIndex = 4;
            this.StartProcessBox.Text = "Start Process";
            this.StartProcessBox.UseVisualStyleBackColor = true;
            // 
            // KeyUpBox
            // 
            this.KeyUpBox.AutoSize = true;
            this.KeyUpBox.Location = new System.Drawing.Point(120, 74);
            this.KeyUpBox.Name = "KeyUpBox";
            this.KeyUpBox.Size = new System.Drawing.Size(61, 17);
            this.KeyUpBox.TabIndex = 3;
            this.KeyUpBox.Text = "Key Up";
            this.KeyUpBox.UseVisualStyleBackColor = true;
            // 
            // KeyDownBox
            // 
            this.KeyDownBox.AutoSize = true;
            this.KeyDownBox.Location = new System.Drawing.Point(120, 51);
            this.KeyDownBox.Name = "KeyDownBox";
            this.KeyDownBox.Size = new System.Drawing.Size(75, 17);
            this.KeyDownBox.TabIndex = 2;
            this.KeyDownBox.Text = "Key Down";
            this.KeyDownBox.UseVisualStyleBackColor = true;
            // 
            // MouseEventBox
            // 
            this.MouseEventBox.AutoSize = true;
            this.MouseEventBox.Location = new System.Drawing.Point(16, 74);
            this.MouseEventBox.Name = "MouseEventBox";
            this.MouseEventBox.Size = new System.Drawing.Size(89, 17);
            this.MouseEventBox.TabIndex = 1;
            this.MouseEventBox.Text = "Mouse Event";
            this.MouseEventBox.UseVisualStyleBackColor = true;
            // 
            // MousePositionBox
            // 
            this.MousePositionBox.AutoSize = true;
            this.MousePositionBox.Location = new System.Drawing.Point(16, 51);
            this.MousePositionBox.Name = "MousePositionBox";
            this.MousePositionBox.Size = new System.Drawing.Size(98, 17);
            this.MousePositionBox.TabIndex = 0;
            this.MousePositionBox.Text = "Mouse Position";
            this.MousePositionBox.UseVisualStyleBackColor = true;
            // 
            // Save_Button
            // 
            this.Save_Button.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.Save_Button.Location = new System.Drawing.Point(254, 144);
            this.Save_Button.Name = "Save_Button";
            this.Save_Button.Size = new System.Drawing.Size(75, 23);
            this.Save_Button.TabIndex = 1;
            this.Save_Button.Text = "Save";
            this.Save_Button.UseVisualStyleBackColor = true;
            this.Save_Button.Click += new System.EventHandler(this.Save_Button_Click);
            // 
            // FilteredEventsType
            // 
            this.FilteredEventsType.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.FilteredEventsType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.FilteredEventsType.FormattingEnabled = true;
            this.FilteredEventsType.Items.AddRange(new object[] {
            "Recording",
            "Playing"});
            this.FilteredEventsType.Location = new System.Drawing.Point(63, 146);
            this.FilteredEventsType.Name = "FilteredEventsType";
            this.FilteredEventsType.Size = new System.Drawing.Size(121, 21);
            this.FilteredEventsType.TabIndex = 2;
            this.FilteredEventsType.SelectedIndexChanged += new System.EventHandler(this.FilteredEventsType_SelectedIndexChanged);
            // 
            // label1
            // 
            this.label1.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(11, 149);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(47, 13);
            this.label1.TabIndex = 3;
            this.label1.Text = "Filter for:";
            // 
            // InfoLabel
            // 
            this.InfoLabel.BackColor = System.Drawing.Color.Black;
            this.InfoLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.InfoLabel.ForeColor = System.Drawing.Color.White;
            this.InfoLabel.Location = new System.Drawing.Point(14, 119);
            this.InfoLabel.Name = "InfoLabel";
            this.InfoLabel.Size = new System.Drawing.Size(315, 20);
            this.InfoLabel.TabIndex = 4;
            this.InfoLabel.Text = "All of the above checked events will not be recorded.";
            this.InfoLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
            // 
            // SettingsDialog
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(341, 176);
            this.Controls.Add(this.InfoLabel);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.FilteredEventsType);
            this.Controls.Add(this.Save_Button);
            this.Controls.Add(this.groupBox1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "SettingsDialog";
            this.ShowIcon = false;
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "PickyRecorder - Settings";
            this.Load += new System.EventHandler(this.SettingsDialog_Load);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.CheckBox Delay;
        private System.Windows.Forms.CheckBox StartProcessBox;
        private System.Windows.Forms.CheckBox KeyUpBox;
        private System.Windows.Forms.CheckBox KeyDownBox;
        private System.Windows.Forms.CheckBox MouseEventBox;
        private System.Windows.Forms.CheckBox MousePositionBox;
        private System.Windows.Forms.Button Save_Button;
        private System.Windows.Forms.ComboBox FilteredEventsType;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label InfoLabel;

    }
}
