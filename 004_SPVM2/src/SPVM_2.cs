/*
 * Runs a small register-based bytecode interpreter behind a Windows Forms window. SPVM decodes
 * Base64 strings into byte procedures. Execute then asks InterpreteInstruction for each decoded
 * instruction at eip and applies it to four double registers, a compare flag and a stack,
 * returning register 0. The form's Action button runs the data text, with the signature text as
 * procedure 1, forty times with random values in registers 2 and 3, and multiplies the results. It
 * reports success only if that product exactly equals what the signature alone returns with those
 * registers at zero.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace SPVM_2
{
    class SPVM
    {       
        /// <summary>
        /// Each entry is one procedure's bytecode, indexed by the procedure number used by Execute
        /// and by the Call operation.
        /// </summary>
        private byte[][] _procedures; //SPVM procedures
        
        //SPVM instrcution struct
        private struct Instruction
        {
            /// <summary>
            /// Low seven bits of the first instruction byte, so decoding never yields 0xFF; that
            /// value only marks an out-of-range eip, which ends execution.
            /// </summary>
            public byte Operation;
            /// <summary>
            /// Register 0 to 3, taken from bits 4 and 5 of the second byte.
            /// </summary>
            public byte DestinationIndex;
            /// <summary>
            /// Either a register's value or a decoded constant, widened to double.
            /// </summary>
            public double SourceValue;
        }

        //SPVM state of compare insturction
        private enum CompareStateType { Equal = 0, Above = 1, Below = 2 }

        //SPVM CompareState
        private CompareStateType _compareState;

        //Get an SPVM instruction
        private Instruction InterpreteInstruction(ref int eip, int procedureIndex)
        {
            Instruction result = default(Instruction);
            byte[] procedure = _procedures[procedureIndex];

            //Check eip
            if (eip < 0 || eip > procedure.Length - 2)
            {
                // Fewer than two bytes left at eip counts as the end of the procedure, so a jump
                // landing outside the array stops Execute instead of throwing.
                result.Operation = 0xFF; //Error
                return result;
            }

            //Decode
            result.Operation = (byte)(procedure[eip] & (~128));
            result.DestinationIndex = (byte)((procedure[eip + 1] >> 4) & 3);
            //Use register
            if ((procedure[eip] & 128) == 0)
            {
                // With bit 7 of the first byte clear, the source is the register in the low two
                // bits of byte two; for example, bytes 0x01 0x12 give dest (0x12>>4)&3 = 1 and
                // source 0x12&3 = 2, so r[1] += r[2], using two bytes.
                result.SourceValue = _r[procedure[eip + 1] & 3];
            }
            //Use constant
            else switch (procedure[eip + 1] & 15)
            {
                // With bit 7 set, the low four bits of byte two pick the constant type, whose
                // bytes start at eip+2 in BitConverter's platform byte order. Each case moves eip
                // past the constant, and a constant running past the array end makes the read
                // throw.
                case 0:
                    // Type 0 is a signed byte, so 0xFF gives -1, while type 1 reads the same byte
                    // as 255.
                    result.SourceValue = (sbyte)procedure[eip + 2];
                    eip++;
                    break;
                case 1:
                    result.SourceValue = procedure[eip + 2];
                    eip++;
                    break;
                case 2:
                    result.SourceValue = BitConverter.ToInt16(procedure, eip + 2);
                    eip += 2;
                    break;
                case 3:
                    result.SourceValue = BitConverter.ToUInt16(procedure, eip + 2);
                    eip += 2;
                    break;
                case 4:
                    result.SourceValue = BitConverter.ToInt32(procedure, eip + 2);
                    eip += 4;
                    break;
                case 5:
                    result.SourceValue = BitConverter.ToUInt32(procedure, eip + 2);
                    eip += 4;
                    break;
                case 6:
                    result.SourceValue = BitConverter.ToInt64(procedure, eip + 2);
                    eip += 8;
                    break;
                case 7:
                    result.SourceValue = BitConverter.ToUInt64(procedure, eip + 2);
                    eip += 8;
                    break;
                case 8:
                    result.SourceValue = BitConverter.ToSingle(procedure, eip + 2);
                    eip += 4;
                    break;
                case 9:
                    result.SourceValue = BitConverter.ToDouble(procedure, eip + 2);
                    eip += 8;
                    break;
                default:
                    // Types 10 to 15 carry no constant bytes and yield 0.
                    result.SourceValue = 0;
                    break;
            }
            // Adds the two header bytes, so an Int32-constant instruction takes 6 bytes in all and
            // a register instruction 2.
            eip += 2; //increase eip

            //Check limit
            if (result.Operation > 11)
                throw new Exception("Illegal operation.");

            return result;
        }
              
        /// <summary>
        /// r[0] and r[1] start at zero, and r[0] is the return value; the constructors set r[2] and
        /// r[3], which only full-rights code may overwrite.
        /// </summary>
        private double[] _r = new double[4]; //SPVM registers        
        /// <summary>
        /// Shared by Push, Pop and the register save in Call; it lives as long as the instance, so
        /// values left by one Execute call are seen by the next.
        /// </summary>
        private Stack<double> _memoryStack = new Stack<double>(); //SPVM memory stack

        /// <summary>
        /// Decodes each Base64 string into a procedure, throwing FormatException on invalid text.
        /// It seeds r[2] in (-2/3141, -1/3141] and r[3] in [5, 15); with NextDouble() = 0 that
        /// gives r[2] = -1/3141 ≈ -0.000318 and r[3] = 5.
        /// </summary>
        public SPVM(string[] procedures, Random rand)
        {
            _procedures = new byte[procedures.Length][];
            for (int ctr = 0; ctr < procedures.Length; ctr++)
            {
                _procedures[ctr] = Convert.FromBase64String(procedures[ctr]);
            }

            _r[2] = (rand.NextDouble() + 1) / (-3141.0d);
            _r[3] = (rand.NextDouble() + 0.5) * 10.0d;
        }

        /// <summary>
        /// Same decoding, but r[2] and r[3] are given explicitly, so results are repeatable.
        /// </summary>
        public SPVM(string[] procedures, double r2, double r3)
        {
            _procedures = new byte[procedures.Length][];
            for (int ctr = 0; ctr < procedures.Length; ctr++)
            {
                _procedures[ctr] = Convert.FromBase64String(procedures[ctr]);
            }

            _r[2] = r2;
            _r[3] = r3;
        }
        
        /// <summary>
        /// Starts at eip 0, loops until InterpreteInstruction reports eip out of range, then
        /// returns r[0]. Under limitedRights, any write to r[2] or r[3] and every operation above
        /// Log throws, so a restricted procedure is arithmetic into r[0] and r[1] that may still
        /// read r[2] and r[3].
        /// </summary>
        public double Execute(bool limitedRights, int procedureIndex)
        {
            int eip = 0;

            //Read an SPVM instruction
            for (Instruction instruction = InterpreteInstruction(ref eip, procedureIndex); instruction.Operation != 0xFF; instruction = InterpreteInstruction(ref eip, procedureIndex))
            {
                //Lock registers if request has no full rights
                if (limitedRights && (instruction.DestinationIndex == 2 || instruction.DestinationIndex == 3 || instruction.Operation > 6))
                    throw new Exception("Access denied.");

                //Execute SPVM instruction
                switch (instruction.Operation)
                {
                    //Mov
                    case 0x00:
                        _r[instruction.DestinationIndex] = instruction.SourceValue;
                        break;
                    //Add
                    case 0x01:
                        _r[instruction.DestinationIndex] += instruction.SourceValue;
                        break;
                    //Sub
                    case 0x02:
                        _r[instruction.DestinationIndex] -= instruction.SourceValue;
                        break;
                    //Imul
                    case 0x03:
                        _r[instruction.DestinationIndex] *= instruction.SourceValue;
                        break;
                    //Idiv
                    case 0x04:
                        // Division by zero follows double rules and gives infinity or NaN without
                        // throwing; Log of zero or a negative likewise gives -infinity or NaN.
                        _r[instruction.DestinationIndex] /= instruction.SourceValue;
                        break;
                    //Exp
                    case 0x05:
                        _r[instruction.DestinationIndex] = Math.Exp(instruction.SourceValue);
                        break;
                    //Log
                    case 0x06:
                        _r[instruction.DestinationIndex] = Math.Log(instruction.SourceValue);
                        break;
                    //Compare
                    case 0x07:
                        // A NaN on either side fails both tests and sets Equal.
                        if (_r[instruction.DestinationIndex] < instruction.SourceValue)
                            _compareState = CompareStateType.Below;
                        else if (_r[instruction.DestinationIndex] > instruction.SourceValue)
                            _compareState = CompareStateType.Above;
                        else
                            _compareState = CompareStateType.Equal;
                        break;
                    //JCA
                    case 0x08:
                        // Jumps when the low two bits of the source match the flag (0 Equal, 1
                        // Above, 2 Below; 3 never matches). The offset is r[dest] truncated to
                        // int, relative to the already advanced eip, so a negative value jumps
                        // backwards.
                        if ((((int)instruction.SourceValue) & 3) == (int)_compareState)
                            eip += (int)_r[instruction.DestinationIndex];
                        break;
                    //Push
                    case 0x09:
                        _memoryStack.Push(instruction.SourceValue);
                        break;
                    //Pop
                    case 0x0A:
                        // Popping an empty stack throws InvalidOperationException.
                        _r[instruction.DestinationIndex] = _memoryStack.Pop();                        
                        break;
                    //Call procedure
                    case 0x0B:
                        // Saves r[0] and r[1], then clears them so the callee starts from zero;
                        // the callee shares registers and stack but has limited rights, so it
                        // cannot call further. Pops restore r[1] then r[0] in reverse push order
                        // before the callee's r[0] goes into r[dest], which overrides a restored
                        // register if dest is 0 or 1.
                        _memoryStack.Push(_r[0]);
                        _memoryStack.Push(_r[1]);
                        _r[0] = _r[1] = 0;
                        if ((int)instruction.SourceValue < 0 || (int)instruction.SourceValue >= _procedures.Length)
                            throw new Exception("Illegal procedure.");
                        double result = Execute(true, (int)instruction.SourceValue);
                        _r[1] = _memoryStack.Pop();
                        _r[0] = _memoryStack.Pop();
                        _r[instruction.DestinationIndex] = result;
                        break;
                    default:
                        throw new Exception("Illegal operation.");
                            
                }
            }

            return _r[0];
        }
    }

    public class frmMain : System.Windows.Forms.Form
    {
        //Required designer variable.
        private System.ComponentModel.Container components = null;

        private System.Windows.Forms.Label lblData;
        private System.Windows.Forms.Label lblSignature;
        private System.Windows.Forms.TextBox txtData;
        private System.Windows.Forms.TextBox txtSignature;
        private System.Windows.Forms.Button btnAction;
        private System.Windows.Forms.Button btnAbout;

		//Clean up any resources being used.
        protected override void Dispose( bool disposing )
        {
            if( disposing )
            {
                if(components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }

		#region Windows Form Designer generated code
		//Required method for Designer support - do not modify
		//the contents of this method with the code editor.
        private void InitializeComponent()
        {
            this.lblData = new System.Windows.Forms.Label();
            this.lblSignature = new System.Windows.Forms.Label();
            this.txtData = new System.Windows.Forms.TextBox();
            this.txtSignature = new System.Windows.Forms.TextBox();
            this.btnAction = new System.Windows.Forms.Button();
            this.btnAbout = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // lblData
            // 
            this.lblData.AutoSize = true;
            this.lblData.Location = new System.Drawing.Point(12, 9);
            this.lblData.Name = "lblData";
            this.lblData.Size = new System.Drawing.Size(33, 13);
            this.lblData.TabIndex = 0;
            this.lblData.Text = "Data:";
            // 
            // lblSignature
            // 
            this.lblSignature.AutoSize = true;
            this.lblSignature.Location = new System.Drawing.Point(12, 62);
            this.lblSignature.Name = "lblSignature";
            this.lblSignature.Size = new System.Drawing.Size(55, 13);
            this.lblSignature.TabIndex = 1;
            this.lblSignature.Text = "Signature:";
            // 
            // txtData
            // 
            this.txtData.Location = new System.Drawing.Point(73, 6);
            this.txtData.Multiline = true;
            this.txtData.Name = "txtData";
            this.txtData.ReadOnly = true;
            this.txtData.Size = new System.Drawing.Size(247, 47);
            this.txtData.TabIndex = 2;
            this.txtData.Text = "iQEAiwEBABKDE7d6gxjbD0lAAxMFEQMQCgABAQkAATKHMQCAANqIAQEAAgMAgwlaSnEg/WE2QoARAQIQgAjbD0lABAEKEAMSAg" +
                "E=";
            // 
            // txtSignature
            // 
            this.txtSignature.Location = new System.Drawing.Point(73, 59);
            this.txtSignature.Name = "txtSignature";
            this.txtSignature.Size = new System.Drawing.Size(247, 20);
            this.txtSignature.TabIndex = 3;
            // 
            // btnAction
            // 
            this.btnAction.Location = new System.Drawing.Point(326, 6);
            this.btnAction.Name = "btnAction";
            this.btnAction.Size = new System.Drawing.Size(57, 23);
            this.btnAction.TabIndex = 4;
            this.btnAction.Text = "Action";
            this.btnAction.UseVisualStyleBackColor = true;
            this.btnAction.Click += new System.EventHandler(this.btnAction_Click);
            // 
            // btnAbout
            // 
            this.btnAbout.Location = new System.Drawing.Point(326, 32);
            this.btnAbout.Name = "btnAbout";
            this.btnAbout.Size = new System.Drawing.Size(57, 23);
            this.btnAbout.TabIndex = 5;
            this.btnAbout.Text = "About";
            this.btnAbout.UseVisualStyleBackColor = true;
            this.btnAbout.Click += new System.EventHandler(this.btnAbout_Click);
            // 
            // frmMain
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(399, 84);
            this.Controls.Add(this.btnAbout);
            this.Controls.Add(this.btnAction);
            this.Controls.Add(this.txtSignature);
            this.Controls.Add(this.txtData);
            this.Controls.Add(this.lblSignature);
            this.Controls.Add(this.lblData);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.Name = "frmMain";
            this.Text = "Spvm 2 keygenme by J.DOE";
            this.Load += new System.EventHandler(this.frmMain_Load);
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion

        public frmMain()
        {
            InitializeComponent();
        }

        private void frmMain_Load(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Bad Base64, illegal operations, access denial, a bad procedure index or an empty stack
        /// all land in the empty catch, so a failed check and an error look alike: no message.
        /// </summary>
        private void btnAction_Click(object sender, EventArgs e)
        {
            try
            {
                //Calc serial
                Random rand = new Random();
                // Starting at 1 takes the first run's result as is.
                double value = 1;
                // t only counts: 0, 0.08, …, 3.12 stay below pi, giving 40 runs.
                for (double t = 0; t < Math.PI; t += 0.08)
                {
                    // A fresh VM per run resets registers, stack and compare flag, while the
                    // shared Random gives each run new r[2] and r[3]; the signature is procedure
                    // 1, reachable from the data through Call.
                    SPVM spvm = new SPVM(new string[] { txtData.Text, txtSignature.Text }, rand);
                    value *= spvm.Execute(false, 0);
                }

                
                // The signature runs alone with r[2] = r[3] = 0 and limited rights; success needs
                // bit-exact double equality with the randomized product.
                if (value == (new SPVM(new string[] { txtSignature.Text }, 0, 0)).Execute(true, 0))
                    MessageBox.Show("Good Boy!", "Success");
            }
            catch (Exception)
            {
            }
        }

        private void btnAbout_Click(object sender, EventArgs e)
        {
            MessageBox.Show("Welcome to the second Spvm keygenme." + Environment.NewLine + Environment.NewLine +
                "The VM itself grew a little and," + Environment.NewLine +
                "again, some math skills are required to solve this one." + Environment.NewLine + Environment.NewLine +
                "The mathematical method behind this crackme " + Environment.NewLine +
                "is also used in rook's crackme, which was fun to solve." + Environment.NewLine + Environment.NewLine +
                "Rules: " + Environment.NewLine +
                "   Find at least one valid serial for the given userid." + Environment.NewLine +
                "   Do not exploit the vm if you find a weakness." + Environment.NewLine + Environment.NewLine +
                 "My info:" + Environment.NewLine +
                 "Email: jdoe@example.com" + Environment.NewLine +
                 "Homepage: http://jdoe.example/");
        }        
    }
}
