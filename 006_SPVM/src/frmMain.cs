/*
 * Checks the signature as VM code against the fixed program shown in the data box. One Random
 * seeds fresh R[2] and R[3] for each of 32 runs, and their results are multiplied together. The
 * product must equal a single run of the signature with R[2] = 0 and R[3] = 1.
 */
using System;
using System.Windows.Forms;

namespace SPVM
{
    public partial class frmMain : Form
    {
        public frmMain()
        {
            InitializeComponent();
        }
        private void btnAction_Click(object sender, EventArgs e)
        {
            try
            {
                Random Rand = new Random();
                double Result = 1.0;
                // The counter steps 0.0, 0.1, … up to about 3.1, giving 32 runs.
                for (double i = 0.0; i < Math.PI; i += 0.1)
                {
                    SPVM spvm = new SPVM(txtData.Text, txtSignature.Text, Rand);
                    Result *= spvm.Execute();
                }
                // The code "70" is opcode 7 with destination and source 0, so it returns the
                // signature's own R[0].
                if (Result == new SPVM("70", txtSignature.Text, 0.0, 1.0).Execute())
                    MessageBox.Show("Good Boy!", "Success");
            }
            catch (Exception)
            {
            }
        }

        private void btnAbout_Click(object sender, EventArgs e)
        {
            MessageBox.Show("Welcome to my new creation.\n\nTo begin with, \nI have place emphasis on the intention behind this keygenme.\nThis isn't even a proper keygenme because I provide only one userid,\nnevertheless, trust me, this will be enough ;)\nHowever, the intention behind it is to test your mathematic skills.\n\nRules: \n   Find at least one valid serial for the given userid.\n   Do not exploit the vm if you find a weakness.\n   If your solution is shorter than 18 chars, then you're a clever guy.\n\nMy info:\nEmail: author@example.com\nHomepage: http://author.example/");
        }
    }
}
