/*
 * Tests open the keygenme window through its entry point, click its buttons, and run small byte
 * programs on the virtual machine directly. Each program goes through Run, so r0 starts at 0, r2
 * at 6 and r3 at 3, and the value returned is the final r0. An instruction's first byte picks the
 * operation. The next byte holds a destination register in its high nibble and a source register
 * or constant type in its low nibble.
 */
using System;
using System.Windows.Forms;
using SPVM_2;
using Xunit;

public class SPVM2Tests
{
    [Fact]
    public void StartOpensTheWindow()
    {
        string title = null;
        using (var timer = new Timer { Interval = 50 })
        {
            timer.Tick += (s, e) =>
            {
                title = Application.OpenForms[0].Text;
                Application.OpenForms[0].Close();
            };
            timer.Start();
            // The tick above closes the window, which lets the entry point's message loop end and
            // this call return.
            typeof(frmMain).Assembly.EntryPoint.Invoke(null, null);
        }
        Assert.Equal("Spvm 2 keygenme by J.DOE", title);
    }

    /// <summary>
    /// In both cases the click shows no box: a wrong signature is not reported, and an exception
    /// from decoding does not escape the click.
    /// </summary>
    [Theory]
    [InlineData("")]    // a signature that runs and misses
    [InlineData("!!")]  // bad base64: an exception
    public void ActionShowsNothingForASignatureThatFails(string signature)
    {
        using (var form = new frmMain())
        {
            form.Show();
            form.Controls["txtSignature"].Text = signature;
            // Boxes.Click collects every message box opened during the click, so an empty list
            // means none appeared.
            Assert.Empty(Boxes.Click(form.Controls["btnAction"]));
        }
    }

    [Fact]
    public void AboutShowsTheKeygenmeText()
    {
        using (var form = new frmMain())
        {
            form.Show();
            var box = Assert.Single(Boxes.Click(form.Controls["btnAbout"]));
            Assert.StartsWith("Welcome to the second Spvm keygenme.", Boxes.Message(box));
        }
    }

    // Runs procedure 0 with full rights, r2 = 6 and r3 = 3.
    static double Run(params byte[][] procedures)
    {
        // Each procedure's bytes go in as one base64 string, and its index in the array is its
        // procedure number.
        return new SPVM(Array.ConvertAll(procedures, Convert.ToBase64String), 6, 3).Execute(false, 0);
    }

    /// <summary>
    /// The low nibble after 0x80 picks the constant's type. Even codes read all-ones bytes as
    /// signed and give -1, while odd codes read them as unsigned. The bytes are little-endian, so
    /// 0,0,0,0,1,0,0,0 gives 2 to the power 32, which is 4294967296. Code 8 reads a four-byte float
    /// and code 9 an eight-byte double, both 1.5 here. Code 0x0A reads no bytes and gives 0.
    /// </summary>
    [Theory]
    [InlineData(new byte[] { 0x80, 0x00, 0xFF }, -1)]
    [InlineData(new byte[] { 0x80, 0x01, 0xFF }, 255)]
    [InlineData(new byte[] { 0x80, 0x02, 0xFF, 0xFF }, -1)]
    [InlineData(new byte[] { 0x80, 0x03, 0xFF, 0xFF }, 65535)]
    [InlineData(new byte[] { 0x80, 0x04, 0xFF, 0xFF, 0xFF, 0xFF }, -1)]
    [InlineData(new byte[] { 0x80, 0x05, 0xFF, 0xFF, 0xFF, 0xFF }, 4294967295)]
    [InlineData(new byte[] { 0x80, 0x06, 0xFF, 0xFF, 0xFF, 0xFF, 0xFF, 0xFF, 0xFF, 0xFF }, -1)]
    [InlineData(new byte[] { 0x80, 0x07, 0, 0, 0, 0, 1, 0, 0, 0 }, 4294967296)]
    [InlineData(new byte[] { 0x80, 0x08, 0, 0, 0xC0, 0x3F }, 1.5)]
    [InlineData(new byte[] { 0x80, 0x09, 0, 0, 0, 0, 0, 0, 0xF8, 0x3F }, 1.5)]
    [InlineData(new byte[] { 0x80, 0x0A }, 0)]
    public void ConstantsHaveTheirTypeAndWidth(byte[] mov, double value)
    {
        // The add r0 += r3 that follows is read only where the constant's width was right.
        var code = new byte[mov.Length + 2];
        mov.CopyTo(code, 0);
        code[mov.Length] = 0x01;
        code[mov.Length + 1] = 0x03;
        // The trailing add makes the expected result the constant plus r3, for example 255 + 3 =
        // 258.
        Assert.Equal(value + 3, Run(code));
    }

    [Theory]
    [InlineData(new byte[] { 0x00, 0x13, 0x00, 0x01 }, 3)]        // r1 = r3, r0 = r1
    [InlineData(new byte[] { 0x00, 0x02, 0x02, 0x03 }, 3)]        // r0 = r2 - r3
    [InlineData(new byte[] { 0x00, 0x02, 0x03, 0x03 }, 18)]
    [InlineData(new byte[] { 0x00, 0x02, 0x04, 0x03 }, 2)]
    [InlineData(new byte[] { 0x05, 0x00 }, 1)]                    // exp(r0)
    [InlineData(new byte[] { 0x80, 0x01, 0x01, 0x06, 0x00 }, 0)]  // r0 = 1, log(r0)
    [InlineData(new byte[] { 0x09, 0x02, 0x0A, 0x00 }, 6)]        // push r2, pop r0
    [InlineData(new byte[] { 0x00, 0x02, 0x01 }, 6)]              // one byte left ends the procedure
    public void ExecuteRunsEachOperation(byte[] code, double expected)
    {
        Assert.Equal(expected, Run(code));
    }

    [Theory]
    [InlineData(2, 3)]  // r0 below 5: the jump skips r0 = r2
    [InlineData(1, 9)]  // not above: no jump
    public void CompareAndJumpOnItsState(byte condition, double expected)
    {
        // r0 starts at 0 and is compared with 5. If the condition byte makes the jump, it skips r0
        // = r2, so r0 += r3 gives 0 + 3 = 3. Otherwise r0 = 6 and the add gives 9.
        Assert.Equal(expected, Run(new byte[] { 0x80, 0x11, 0x02, 0x87, 0x01, 0x05, 0x88, 0x11, condition, 0x00, 0x02, 0x01, 0x03 }));
    }

    [Fact]
    public void CallRunsTheProcedureOnClearedR0AndR1AndRestoresThem()
    {
        // r0 = 6; r1 = call 1, which gives 0 + r3; r0 += r1.
        Assert.Equal(9, Run(new byte[] { 0x00, 0x02, 0x8B, 0x11, 0x01, 0x01, 0x01 }, new byte[] { 0x01, 0x03 }));
    }

    /// <summary>
    /// Procedure 0 runs with full rights, but a called procedure does not. Writing r2 or comparing
    /// inside procedure 1 is refused, and calling index 5 fails because only the given procedures
    /// exist.
    /// </summary>
    [Theory]
    [InlineData(new byte[] { 0x8B, 0x01, 0x05 }, new byte[0], "Illegal procedure.")]
    [InlineData(new byte[] { 0x8B, 0x01, 0x01 }, new byte[] { 0x00, 0x20 }, "Access denied.")]   // writes r2
    [InlineData(new byte[] { 0x8B, 0x01, 0x01 }, new byte[] { 0x07, 0x00 }, "Access denied.")]   // compares
    [InlineData(new byte[] { 0x0C, 0x00 }, new byte[0], "Illegal operation.")]
    public void ExecuteRefuses(byte[] code, byte[] callee, string message)
    {
        Assert.Equal(message, Assert.Throws<Exception>(() => Run(code, callee)).Message);
    }
}
