using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace RenteRa
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated]
	public class @float : Form
	{
		private IContainer components;

		public @float()
		{
			base.Load += this.float_Load;
			base.FormClosed += this.float_FormClosed;
			this.InitializeComponent();
		}

		[DebuggerNonUserCode]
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

		[DebuggerStepThrough]
		private void InitializeComponent()
		{
			ComponentResourceManager resources = new ComponentResourceManager(typeof(@float));
			this.GroupBoxFloatVoltage = new GroupBox();
			this.LabelIndex90 = new Label();
			this.LabelIndex93 = new Label();
			this.LabelIndex92 = new Label();
			this.LabelIndex93Text = new Label();
			this.Label297 = new Label();
			this.TextBoxDelayFloat = new TextBox();
			this.LabelIndex92Text = new Label();
			this.Label295 = new Label();
			this.TextBoxIoutFloat = new TextBox();
			this.LabelIndex91 = new Label();
			this.LabelIndex91Text = new Label();
			this.Label60 = new Label();
			this.TextBoxVoutFloat = new TextBox();
			this.Label87 = new Label();
			this.LabelIndex90Text = new Label();
			this.TextBoxBatteryFullyChargedVoltage = new TextBox();
			this.LabelFloatMelding = new Label();
			this.GroupBoxFloatVoltage.SuspendLayout();
			base.SuspendLayout();
			// 
			// GroupBoxFloatVoltage
			// 
			this.GroupBoxFloatVoltage.Controls.Add(this.LabelIndex90);
			this.GroupBoxFloatVoltage.Controls.Add(this.LabelIndex93);
			this.GroupBoxFloatVoltage.Controls.Add(this.LabelIndex92);
			this.GroupBoxFloatVoltage.Controls.Add(this.LabelIndex93Text);
			this.GroupBoxFloatVoltage.Controls.Add(this.Label297);
			this.GroupBoxFloatVoltage.Controls.Add(this.TextBoxDelayFloat);
			this.GroupBoxFloatVoltage.Controls.Add(this.LabelIndex92Text);
			this.GroupBoxFloatVoltage.Controls.Add(this.Label295);
			this.GroupBoxFloatVoltage.Controls.Add(this.TextBoxIoutFloat);
			this.GroupBoxFloatVoltage.Controls.Add(this.LabelIndex91);
			this.GroupBoxFloatVoltage.Controls.Add(this.LabelIndex91Text);
			this.GroupBoxFloatVoltage.Controls.Add(this.Label60);
			this.GroupBoxFloatVoltage.Controls.Add(this.TextBoxVoutFloat);
			this.GroupBoxFloatVoltage.Controls.Add(this.Label87);
			this.GroupBoxFloatVoltage.Controls.Add(this.LabelIndex90Text);
			this.GroupBoxFloatVoltage.Controls.Add(this.TextBoxBatteryFullyChargedVoltage);
			this.GroupBoxFloatVoltage.Location = new Point(12, 36);
			this.GroupBoxFloatVoltage.Name = "GroupBoxFloatVoltage";
			this.GroupBoxFloatVoltage.Size = new Size(369, 127);
			this.GroupBoxFloatVoltage.TabIndex = 5;
			this.GroupBoxFloatVoltage.TabStop = false;
			// 
			// LabelIndex90
			// 
			this.LabelIndex90.AutoSize = true;
			this.LabelIndex90.Font = new Font("Microsoft Sans Serif", 6.75f, FontStyle.Bold | FontStyle.Italic, GraphicsUnit.Point, 0);
			this.LabelIndex90.ForeColor = SystemColors.ControlDark;
			this.LabelIndex90.Location = new Point(6, 26);
			this.LabelIndex90.Name = "LabelIndex90";
			this.LabelIndex90.Size = new Size(17, 12);
			this.LabelIndex90.TabIndex = 496;
			this.LabelIndex90.Text = "90";
			// 
			// LabelIndex93
			// 
			this.LabelIndex93.AutoSize = true;
			this.LabelIndex93.Font = new Font("Microsoft Sans Serif", 6.75f, FontStyle.Bold | FontStyle.Italic, GraphicsUnit.Point, 0);
			this.LabelIndex93.ForeColor = SystemColors.ControlDark;
			this.LabelIndex93.Location = new Point(6, 95);
			this.LabelIndex93.Name = "LabelIndex93";
			this.LabelIndex93.Size = new Size(17, 12);
			this.LabelIndex93.TabIndex = 494;
			this.LabelIndex93.Text = "93";
			// 
			// LabelIndex92
			// 
			this.LabelIndex92.AutoSize = true;
			this.LabelIndex92.Font = new Font("Microsoft Sans Serif", 6.75f, FontStyle.Bold | FontStyle.Italic, GraphicsUnit.Point, 0);
			this.LabelIndex92.ForeColor = SystemColors.ControlDark;
			this.LabelIndex92.Location = new Point(6, 72);
			this.LabelIndex92.Name = "LabelIndex92";
			this.LabelIndex92.Size = new Size(17, 12);
			this.LabelIndex92.TabIndex = 493;
			this.LabelIndex92.Text = "92";
			// 
			// LabelIndex93Text
			// 
			this.LabelIndex93Text.AutoSize = true;
			this.LabelIndex93Text.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.LabelIndex93Text.Location = new Point(32, 95);
			this.LabelIndex93Text.Name = "LabelIndex93Text";
			this.LabelIndex93Text.Size = new Size(159, 13);
			this.LabelIndex93Text.TabIndex = 492;
			this.LabelIndex93Text.Text = "Delay time to float/normal mode:";
			// 
			// Label297
			// 
			this.Label297.AutoSize = true;
			this.Label297.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.Label297.Location = new Point(335, 95);
			this.Label297.Name = "Label297";
			this.Label297.Size = new Size(24, 13);
			this.Label297.TabIndex = 491;
			this.Label297.Text = "sec";
			// 
			// TextBoxDelayFloat
			// 
			this.TextBoxDelayFloat.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.TextBoxDelayFloat.Location = new Point(282, 91);
			this.TextBoxDelayFloat.MaxLength = 4;
			this.TextBoxDelayFloat.Name = "TextBoxDelayFloat";
			this.TextBoxDelayFloat.Size = new Size(51, 20);
			this.TextBoxDelayFloat.TabIndex = 490;
			this.TextBoxDelayFloat.TextAlign = HorizontalAlignment.Center;
			// 
			// LabelIndex92Text
			// 
			this.LabelIndex92Text.AutoSize = true;
			this.LabelIndex92Text.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.LabelIndex92Text.Location = new Point(32, 72);
			this.LabelIndex92Text.Name = "LabelIndex92Text";
			this.LabelIndex92Text.Size = new Size(225, 13);
			this.LabelIndex92Text.TabIndex = 489;
			this.LabelIndex92Text.Text = "Battery charge current threshold to float mode:";
			// 
			// Label295
			// 
			this.Label295.AutoSize = true;
			this.Label295.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.Label295.Location = new Point(335, 72);
			this.Label295.Name = "Label295";
			this.Label295.Size = new Size(14, 13);
			this.Label295.TabIndex = 488;
			this.Label295.Text = "A";
			// 
			// TextBoxIoutFloat
			// 
			this.TextBoxIoutFloat.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.TextBoxIoutFloat.Location = new Point(282, 68);
			this.TextBoxIoutFloat.MaxLength = 4;
			this.TextBoxIoutFloat.Name = "TextBoxIoutFloat";
			this.TextBoxIoutFloat.Size = new Size(51, 20);
			this.TextBoxIoutFloat.TabIndex = 487;
			this.TextBoxIoutFloat.TextAlign = HorizontalAlignment.Center;
			// 
			// LabelIndex91
			// 
			this.LabelIndex91.AutoSize = true;
			this.LabelIndex91.Font = new Font("Microsoft Sans Serif", 6.75f, FontStyle.Bold | FontStyle.Italic, GraphicsUnit.Point, 0);
			this.LabelIndex91.ForeColor = SystemColors.ControlDark;
			this.LabelIndex91.Location = new Point(6, 49);
			this.LabelIndex91.Name = "LabelIndex91";
			this.LabelIndex91.Size = new Size(17, 12);
			this.LabelIndex91.TabIndex = 486;
			this.LabelIndex91.Text = "91";
			// 
			// LabelIndex91Text
			// 
			this.LabelIndex91Text.AutoSize = true;
			this.LabelIndex91Text.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.LabelIndex91Text.Location = new Point(32, 26);
			this.LabelIndex91Text.Name = "LabelIndex91Text";
			this.LabelIndex91Text.Size = new Size(157, 13);
			this.LabelIndex91Text.TabIndex = 485;
			this.LabelIndex91Text.Text = "Converter voltage in float mode:";
			// 
			// Label60
			// 
			this.Label60.AutoSize = true;
			this.Label60.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.Label60.Location = new Point(335, 26);
			this.Label60.Name = "Label60";
			this.Label60.Size = new Size(14, 13);
			this.Label60.TabIndex = 484;
			this.Label60.Text = "V";
			// 
			// TextBoxVoutFloat
			// 
			this.TextBoxVoutFloat.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.TextBoxVoutFloat.Location = new Point(282, 22);
			this.TextBoxVoutFloat.MaxLength = 5;
			this.TextBoxVoutFloat.Name = "TextBoxVoutFloat";
			this.TextBoxVoutFloat.Size = new Size(51, 20);
			this.TextBoxVoutFloat.TabIndex = 483;
			this.TextBoxVoutFloat.TextAlign = HorizontalAlignment.Center;
			// 
			// Label87
			// 
			this.Label87.AutoSize = true;
			this.Label87.Location = new Point(335, 49);
			this.Label87.Name = "Label87";
			this.Label87.Size = new Size(14, 13);
			this.Label87.TabIndex = 299;
			this.Label87.Text = "V";
			// 
			// LabelIndex90Text
			// 
			this.LabelIndex90Text.AutoSize = true;
			this.LabelIndex90Text.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.LabelIndex90Text.Location = new Point(32, 49);
			this.LabelIndex90Text.Name = "LabelIndex90Text";
			this.LabelIndex90Text.Size = new Size(144, 13);
			this.LabelIndex90Text.TabIndex = 298;
			this.LabelIndex90Text.Text = "Battery fully charged voltage:";
			// 
			// TextBoxBatteryFullyChargedVoltage
			// 
			this.TextBoxBatteryFullyChargedVoltage.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.TextBoxBatteryFullyChargedVoltage.Location = new Point(282, 45);
			this.TextBoxBatteryFullyChargedVoltage.MaxLength = 5;
			this.TextBoxBatteryFullyChargedVoltage.Name = "TextBoxBatteryFullyChargedVoltage";
			this.TextBoxBatteryFullyChargedVoltage.Size = new Size(51, 20);
			this.TextBoxBatteryFullyChargedVoltage.TabIndex = 297;
			this.TextBoxBatteryFullyChargedVoltage.TextAlign = HorizontalAlignment.Center;
			// 
			// LabelFloatMelding
			// 
			this.LabelFloatMelding.AutoSize = true;
			this.LabelFloatMelding.Font = new Font("Microsoft Sans Serif", 8.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
			this.LabelFloatMelding.Location = new Point(44, 20);
			this.LabelFloatMelding.Name = "LabelFloatMelding";
			this.LabelFloatMelding.Size = new Size(285, 13);
			this.LabelFloatMelding.TabIndex = 498;
			this.LabelFloatMelding.Text = "Float mode is disabled when using multiple output voltages!";
			this.LabelFloatMelding.Visible = false;
			// 
			// float
			// 
			this.AutoScaleDimensions = new SizeF(6f, 13f);
			this.AutoScaleMode = AutoScaleMode.Font;
			this.ClientSize = new Size(391, 176);
			this.Controls.Add(this.LabelFloatMelding);
			this.Controls.Add(this.GroupBoxFloatVoltage);
			this.FormBorderStyle = FormBorderStyle.FixedSingle;
			this.Icon = (Icon)resources.GetObject("$this.Icon");
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "float";
			this.StartPosition = FormStartPosition.CenterParent;
			this.Text = "Output voltage float mode";
			this.TopMost = true;
			this.GroupBoxFloatVoltage.ResumeLayout(false);
			this.GroupBoxFloatVoltage.PerformLayout();
			base.ResumeLayout(false);
			base.PerformLayout();
		}

		internal virtual GroupBox GroupBoxFloatVoltage
		{
			[CompilerGenerated]
			get
			{
				return this._GroupBoxFloatVoltage;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				this._GroupBoxFloatVoltage = value;
			}
		}

		internal virtual Label LabelIndex90
		{
			[CompilerGenerated]
			get
			{
				return this._LabelIndex90;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				EventHandler value2 = new EventHandler(this.TextBoxVoutFloat_MouseHover);
				Label labelIndex = this._LabelIndex90;
				if (labelIndex != null)
				{
					labelIndex.MouseHover -= value2;
				}
				this._LabelIndex90 = value;
				labelIndex = this._LabelIndex90;
				if (labelIndex != null)
				{
					labelIndex.MouseHover += value2;
				}
			}
		}

		internal virtual Label LabelIndex93
		{
			[CompilerGenerated]
			get
			{
				return this._LabelIndex93;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				EventHandler value2 = new EventHandler(this.TextBoxDelayFloat_MouseHover);
				Label labelIndex = this._LabelIndex93;
				if (labelIndex != null)
				{
					labelIndex.MouseHover -= value2;
				}
				this._LabelIndex93 = value;
				labelIndex = this._LabelIndex93;
				if (labelIndex != null)
				{
					labelIndex.MouseHover += value2;
				}
			}
		}

		internal virtual Label LabelIndex92
		{
			[CompilerGenerated]
			get
			{
				return this._LabelIndex92;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				EventHandler value2 = new EventHandler(this.TextBoxIoutFloat_MouseHover);
				Label labelIndex = this._LabelIndex92;
				if (labelIndex != null)
				{
					labelIndex.MouseHover -= value2;
				}
				this._LabelIndex92 = value;
				labelIndex = this._LabelIndex92;
				if (labelIndex != null)
				{
					labelIndex.MouseHover += value2;
				}
			}
		}

		internal virtual Label LabelIndex93Text
		{
			[CompilerGenerated]
			get
			{
				return this._LabelIndex93Text;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				EventHandler value2 = new EventHandler(this.TextBoxDelayFloat_MouseHover);
				Label labelIndex93Text = this._LabelIndex93Text;
				if (labelIndex93Text != null)
				{
					labelIndex93Text.MouseHover -= value2;
				}
				this._LabelIndex93Text = value;
				labelIndex93Text = this._LabelIndex93Text;
				if (labelIndex93Text != null)
				{
					labelIndex93Text.MouseHover += value2;
				}
			}
		}

		internal virtual Label Label297
		{
			[CompilerGenerated]
			get
			{
				return this._Label297;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				this._Label297 = value;
			}
		}

		internal virtual TextBox TextBoxDelayFloat
		{
			[CompilerGenerated]
			get
			{
				return this._TextBoxDelayFloat;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				EventHandler value2 = new EventHandler(this.TextBoxDelayFloat_TextChanged);
				EventHandler value3 = new EventHandler(this.TextBoxDelayFloat_MouseHover);
				TextBox textBoxDelayFloat = this._TextBoxDelayFloat;
				if (textBoxDelayFloat != null)
				{
					textBoxDelayFloat.TextChanged -= value2;
					textBoxDelayFloat.MouseHover -= value3;
				}
				this._TextBoxDelayFloat = value;
				textBoxDelayFloat = this._TextBoxDelayFloat;
				if (textBoxDelayFloat != null)
				{
					textBoxDelayFloat.TextChanged += value2;
					textBoxDelayFloat.MouseHover += value3;
				}
			}
		}

		internal virtual Label LabelIndex92Text
		{
			[CompilerGenerated]
			get
			{
				return this._LabelIndex92Text;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				EventHandler value2 = new EventHandler(this.TextBoxIoutFloat_MouseHover);
				Label labelIndex92Text = this._LabelIndex92Text;
				if (labelIndex92Text != null)
				{
					labelIndex92Text.MouseHover -= value2;
				}
				this._LabelIndex92Text = value;
				labelIndex92Text = this._LabelIndex92Text;
				if (labelIndex92Text != null)
				{
					labelIndex92Text.MouseHover += value2;
				}
			}
		}

		internal virtual Label Label295
		{
			[CompilerGenerated]
			get
			{
				return this._Label295;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				this._Label295 = value;
			}
		}

		internal virtual TextBox TextBoxIoutFloat
		{
			[CompilerGenerated]
			get
			{
				return this._TextBoxIoutFloat;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				EventHandler value2 = new EventHandler(this.TextBoxIoutFloat_TextChanged);
				EventHandler value3 = new EventHandler(this.TextBoxIoutFloat_MouseHover);
				TextBox textBoxIoutFloat = this._TextBoxIoutFloat;
				if (textBoxIoutFloat != null)
				{
					textBoxIoutFloat.TextChanged -= value2;
					textBoxIoutFloat.MouseHover -= value3;
				}
				this._TextBoxIoutFloat = value;
				textBoxIoutFloat = this._TextBoxIoutFloat;
				if (textBoxIoutFloat != null)
				{
					textBoxIoutFloat.TextChanged += value2;
					textBoxIoutFloat.MouseHover += value3;
				}
			}
		}

		internal virtual Label LabelIndex91
		{
			[CompilerGenerated]
			get
			{
				return this._LabelIndex91;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				EventHandler value2 = new EventHandler(this.TextBoxBatteryFullyChargedVoltage_MouseHover);
				Label labelIndex = this._LabelIndex91;
				if (labelIndex != null)
				{
					labelIndex.MouseHover -= value2;
				}
				this._LabelIndex91 = value;
				labelIndex = this._LabelIndex91;
				if (labelIndex != null)
				{
					labelIndex.MouseHover += value2;
				}
			}
		}

		internal virtual Label LabelIndex91Text
		{
			[CompilerGenerated]
			get
			{
				return this._LabelIndex91Text;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				EventHandler value2 = new EventHandler(this.TextBoxVoutFloat_MouseHover);
				Label labelIndex91Text = this._LabelIndex91Text;
				if (labelIndex91Text != null)
				{
					labelIndex91Text.MouseHover -= value2;
				}
				this._LabelIndex91Text = value;
				labelIndex91Text = this._LabelIndex91Text;
				if (labelIndex91Text != null)
				{
					labelIndex91Text.MouseHover += value2;
				}
			}
		}

		internal virtual Label Label60
		{
			[CompilerGenerated]
			get
			{
				return this._Label60;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				this._Label60 = value;
			}
		}

		internal virtual TextBox TextBoxVoutFloat
		{
			[CompilerGenerated]
			get
			{
				return this._TextBoxVoutFloat;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				EventHandler value2 = new EventHandler(this.TextBoxVoutFloat_TextChanged);
				EventHandler value3 = new EventHandler(this.TextBoxVoutFloat_MouseHover);
				TextBox textBoxVoutFloat = this._TextBoxVoutFloat;
				if (textBoxVoutFloat != null)
				{
					textBoxVoutFloat.TextChanged -= value2;
					textBoxVoutFloat.MouseHover -= value3;
				}
				this._TextBoxVoutFloat = value;
				textBoxVoutFloat = this._TextBoxVoutFloat;
				if (textBoxVoutFloat != null)
				{
					textBoxVoutFloat.TextChanged += value2;
					textBoxVoutFloat.MouseHover += value3;
				}
			}
		}

		internal virtual Label Label87
		{
			[CompilerGenerated]
			get
			{
				return this._Label87;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				this._Label87 = value;
			}
		}

		internal virtual Label LabelIndex90Text
		{
			[CompilerGenerated]
			get
			{
				return this._LabelIndex90Text;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				EventHandler value2 = new EventHandler(this.TextBoxBatteryFullyChargedVoltage_MouseHover);
				Label labelIndex90Text = this._LabelIndex90Text;
				if (labelIndex90Text != null)
				{
					labelIndex90Text.MouseHover -= value2;
				}
				this._LabelIndex90Text = value;
				labelIndex90Text = this._LabelIndex90Text;
				if (labelIndex90Text != null)
				{
					labelIndex90Text.MouseHover += value2;
				}
			}
		}

		internal virtual TextBox TextBoxBatteryFullyChargedVoltage
		{
			[CompilerGenerated]
			get
			{
				return this._TextBoxBatteryFullyChargedVoltage;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				EventHandler value2 = new EventHandler(this.TextBoxBatteryFullyChargedVoltage_TextChanged);
				EventHandler value3 = new EventHandler(this.TextBoxBatteryFullyChargedVoltage_MouseHover);
				TextBox textBoxBatteryFullyChargedVoltage = this._TextBoxBatteryFullyChargedVoltage;
				if (textBoxBatteryFullyChargedVoltage != null)
				{
					textBoxBatteryFullyChargedVoltage.TextChanged -= value2;
					textBoxBatteryFullyChargedVoltage.MouseHover -= value3;
				}
				this._TextBoxBatteryFullyChargedVoltage = value;
				textBoxBatteryFullyChargedVoltage = this._TextBoxBatteryFullyChargedVoltage;
				if (textBoxBatteryFullyChargedVoltage != null)
				{
					textBoxBatteryFullyChargedVoltage.TextChanged += value2;
					textBoxBatteryFullyChargedVoltage.MouseHover += value3;
				}
			}
		}

		internal virtual Label LabelFloatMelding
		{
			[CompilerGenerated]
			get
			{
				return this._LabelFloatMelding;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			[CompilerGenerated]
			set
			{
				this._LabelFloatMelding = value;
			}
		}

		private void float_Load(object sender, EventArgs e)
		{
			if (RenteRa.My.MyProject.Forms.mov.CheckBoxMOV.Checked)
			{
				this.LabelFloatMelding.Visible = true;
			}
			else
			{
				this.LabelFloatMelding.Visible = false;
			}
		}

		private void float_FormClosed(object sender, FormClosedEventArgs e)
		{
			RenteRa.My.MyProject.Forms.main.GroupBoxMonitor.Focus();
		}

		private void TextBoxBatteryFullyChargedVoltage_TextChanged(object sender, EventArgs e)
		{
			if (!RenteRa.My.MyProject.Forms.main.IgnoreChange)
			{
				string text = this.TextBoxBatteryFullyChargedVoltage.Text;
				if (Strings.InStr(1, text, ",", CompareMethod.Binary) > 0)
				{
					text = text.Replace(",", ".");
				}
				RenteRa.My.MyProject.Forms.main.TextBoxBatteryFullyChargedVoltageBackup = Conversion.Val(text);
				if (!RenteRa.My.MyProject.Forms.main.DemoMode)
				{
					RenteRa.My.MyProject.Forms.main.ButtonSendSettings.Enabled = true;
					RenteRa.My.MyProject.Forms.main.ButtonRefresh.Enabled = true;
				}
			}
		}

		private void TextBoxVoutFloat_TextChanged(object sender, EventArgs e)
		{
			if (!RenteRa.My.MyProject.Forms.main.IgnoreChange)
			{
				string text = this.TextBoxVoutFloat.Text;
				if (Strings.InStr(1, text, ",", CompareMethod.Binary) > 0)
				{
					text = text.Replace(",", ".");
				}
				RenteRa.My.MyProject.Forms.main.TextBoxVoutFloatBackup = Conversion.Val(text);
				if (!RenteRa.My.MyProject.Forms.main.DemoMode)
				{
					RenteRa.My.MyProject.Forms.main.ButtonSendSettings.Enabled = true;
					RenteRa.My.MyProject.Forms.main.ButtonRefresh.Enabled = true;
				}
			}
		}

		private void TextBoxIoutFloat_TextChanged(object sender, EventArgs e)
		{
			if (!RenteRa.My.MyProject.Forms.main.IgnoreChange)
			{
				RenteRa.My.MyProject.Forms.main.TextBoxIoutFloatBackup = Conversion.Val(this.TextBoxIoutFloat.Text);
				if (!RenteRa.My.MyProject.Forms.main.DemoMode)
				{
					RenteRa.My.MyProject.Forms.main.ButtonSendSettings.Enabled = true;
					RenteRa.My.MyProject.Forms.main.ButtonRefresh.Enabled = true;
				}
			}
		}

		private void TextBoxDelayFloat_TextChanged(object sender, EventArgs e)
		{
			if (!RenteRa.My.MyProject.Forms.main.IgnoreChange)
			{
				RenteRa.My.MyProject.Forms.main.TextBoxDelayFloatBackup = Conversion.Val(this.TextBoxDelayFloat.Text);
				if (!RenteRa.My.MyProject.Forms.main.DemoMode)
				{
					RenteRa.My.MyProject.Forms.main.ButtonSendSettings.Enabled = true;
					RenteRa.My.MyProject.Forms.main.ButtonRefresh.Enabled = true;
				}
			}
		}

		private void TextBoxVoutFloat_MouseHover(object sender, EventArgs e)
		{
			RenteRa.My.MyProject.Forms.main.TextBoxHelp.Text = RenteRa.My.MyProject.Forms.main.HelpText[110];
		}

		private void TextBoxBatteryFullyChargedVoltage_MouseHover(object sender, EventArgs e)
		{
			RenteRa.My.MyProject.Forms.main.TextBoxHelp.Text = RenteRa.My.MyProject.Forms.main.HelpText[111];
		}

		private void TextBoxIoutFloat_MouseHover(object sender, EventArgs e)
		{
			RenteRa.My.MyProject.Forms.main.TextBoxHelp.Text = RenteRa.My.MyProject.Forms.main.HelpText[112];
		}

		private void TextBoxDelayFloat_MouseHover(object sender, EventArgs e)
		{
			RenteRa.My.MyProject.Forms.main.TextBoxHelp.Text = RenteRa.My.MyProject.Forms.main.HelpText[113];
		}

		[CompilerGenerated]
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("GroupBoxFloatVoltage")]
		private GroupBox _GroupBoxFloatVoltage;

		[CompilerGenerated]
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("LabelIndex90")]
		private Label _LabelIndex90;

		[CompilerGenerated]
		[AccessedThroughProperty("LabelIndex93")]
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private Label _LabelIndex93;

		[CompilerGenerated]
		[AccessedThroughProperty("LabelIndex92")]
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private Label _LabelIndex92;

		[CompilerGenerated]
		[AccessedThroughProperty("LabelIndex93Text")]
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private Label _LabelIndex93Text;

		[CompilerGenerated]
		[AccessedThroughProperty("Label297")]
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private Label _Label297;

		[CompilerGenerated]
		[AccessedThroughProperty("TextBoxDelayFloat")]
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private TextBox _TextBoxDelayFloat;

		[CompilerGenerated]
		[AccessedThroughProperty("LabelIndex92Text")]
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private Label _LabelIndex92Text;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[CompilerGenerated]
		[AccessedThroughProperty("Label295")]
		private Label _Label295;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("TextBoxIoutFloat")]
		[CompilerGenerated]
		private TextBox _TextBoxIoutFloat;

		[CompilerGenerated]
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("LabelIndex91")]
		private Label _LabelIndex91;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("LabelIndex91Text")]
		[CompilerGenerated]
		private Label _LabelIndex91Text;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("Label60")]
		[CompilerGenerated]
		private Label _Label60;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("TextBoxVoutFloat")]
		[CompilerGenerated]
		private TextBox _TextBoxVoutFloat;

		[AccessedThroughProperty("Label87")]
		[CompilerGenerated]
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private Label _Label87;

		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[CompilerGenerated]
		[AccessedThroughProperty("LabelIndex90Text")]
		private Label _LabelIndex90Text;

		[CompilerGenerated]
		[AccessedThroughProperty("TextBoxBatteryFullyChargedVoltage")]
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		private TextBox _TextBoxBatteryFullyChargedVoltage;

		[CompilerGenerated]
		[DebuggerBrowsable(DebuggerBrowsableState.Never)]
		[AccessedThroughProperty("LabelFloatMelding")]
		private Label _LabelFloatMelding;
	}
}
