/*
 * Defines the main window with a text box and an Ok button. A click hashes the entered text, then
 * hashes the decimal text of the running key. It shows a success or failure box depending on
 * whether the key matches a fixed value. The nested Meta singleton serves the system unit's type
 * lookup.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace WinForm
{
	public class TWinForm : System.Windows.Forms.Form
	{
		private System.ComponentModel.Container Components;
		private System.Windows.Forms.TextBox TextBox1;
		private System.Windows.Forms.Button Button1;
		
		private void InitializeComponent()
		{
			this.TextBox1 = new System.Windows.Forms.TextBox();
			this.Button1 = new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// TextBox1
			// 
			this.TextBox1.Location = new System.Drawing.Point(16, 8);
			this.TextBox1.Name = "TextBox1";
			this.TextBox1.Size = new System.Drawing.Size(136, 20);
			this.TextBox1.TabIndex = 0;
			this.TextBox1.Text = "";
			// 
			// Button1
			// 
			this.Button1.Location = new System.Drawing.Point(56, 40);
			this.Button1.Name = "Button1";
			this.Button1.Size = new System.Drawing.Size(64, 24);
			this.Button1.TabIndex = 1;
			this.Button1.Text = "&Ok";
			this.Button1.Click += new System.EventHandler(this.Button1_Click);
			// 
			// TWinForm
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(176, 66);
			this.Controls.Add(this.Button1);
			this.Controls.Add(this.TextBox1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "TWinForm";
			this.Text = "Sam0 Shit";
			this.ResumeLayout(false);

		}

		private void Button1_Click(object sender, System.EventArgs e)
		{
			// key accumulates across hash calls, so it must be reset before each check.
			Unit.key = 0;
			uint expected = 0xbf2f117f;
			Unit.hash(TextBox1.Text);
			// This second pass adds the hash of the first-pass key, written in decimal, to that
			// same key.
			Unit.hash(Unit.key.ToString());
			
			if (Unit.key == expected)
				Borland.Vcl.Windows.Unit.MessageBoxA(0, "congrats", "nice", 0);
			else
				Borland.Vcl.Windows.Unit.MessageBoxA(0, "sorry", "nope", 0);
		}

		protected override void Dispose(bool Disposing)
		{
			if (Disposing && Components != null)
				Components.Dispose();
			base.Dispose(Disposing);
		}

		public TWinForm() : base()
		{
			InitializeComponent();
		}

		static TWinForm()
		{
			System.Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(typeof(Unit).TypeHandle);
		}
[System.CLSCompliant(false)]
[System.Runtime.InteropServices.ComVisible(false)]
		public class Meta : Borland.Delphi.System.TMetaObject
		{
			static public TWinForm.Meta Instance;
			public Meta() : base()
			{
				FInstanceTypeHandle = typeof(TWinForm).TypeHandle;
			}

			static Meta()
			{
				Instance = new TWinForm.Meta();
				System.Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(typeof(TWinForm).TypeHandle);
			}

		public virtual object CreateInstance() { return new TWinForm(); }
		}
	}
}
