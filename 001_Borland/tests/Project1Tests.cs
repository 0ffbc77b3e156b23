/*
 * Tests start the program through its entry point, look up the meta class through TypeInfo, and
 * drive the Ok button and the hash directly. The form tests read the window from timer ticks,
 * which run inside the message loop, and close it so control returns to the test. Unit.key is
 * static and shared between tests, so each hash test sets it first, either directly or through the
 * button's reset.
 */
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using WinForm;
using Xunit;

public class Project1Tests
{
    /// <summary>
    /// dup and dup2 from the C library let a test point file descriptor 1, standard output, at a
    /// file and later point it back.
    /// </summary>
    [DllImport("libc")] static extern int dup(int fd);
    [DllImport("libc")] static extern int dup2(int fd, int fd2);

    [Fact]
    public void StartSetsUpTheUnitsAndOpensTheForm()
    {
        string title = null, ok = null;
        Control text = null;
        using (var timer = new Timer { Interval = 50 })
        {
            timer.Tick += (s, e) =>
            {
                var form = Application.OpenForms[0];
                title = form.Text;
                text = form.Controls["TextBox1"];
                ok = form.Controls["Button1"].Text;
                form.Close();
            };
            timer.Start();
            // The tick above closes the window, which lets this call return.
            typeof(TWinForm).Assembly.EntryPoint.Invoke(null, null);
        }
        // Running the program leaves a TFinalObject in Borland.Delphi.System.Unit.FinalObject.
        Assert.IsType<Borland.Delphi.System.TFinalObject>(Borland.Delphi.System.Unit.FinalObject);
        Assert.Equal("Sam0 Shit", title);
        Assert.IsType<TextBox>(text);
        Assert.Equal("&Ok", ok);
    }

    [Fact]
    public void TypeInfoGivesAClassItsOwnMetaInstance()
    {
        Assert.Same(TWinForm.Meta.Instance, Borland.Delphi.System.Unit.TypeInfo(typeof(TWinForm).TypeHandle));
        // Looking up the Meta type's own handle gives back the same instance as looking up the
        // form's type.
        Assert.Same(TWinForm.Meta.Instance, Borland.Delphi.System.Unit.TypeInfo(typeof(TWinForm.Meta).TypeHandle));
    }

    // Totals worked out apart from the code: the hash of the text, plus the hash of that total's digits.
    [Theory]
    [InlineData("", 284632240u)]
    [InlineData("Sam0", 1415881572u)]
    public void OkHashesTheTextAndItsTotalAndSaysNope(string text, uint total)
    {
        using (var form = new TWinForm())
        {
            form.Show();
            form.Controls["TextBox1"].Text = text;
            var path = Path.GetTempFileName();
            using (var file = new FileStream(path, FileMode.Open))
            {
                // This saved copy of descriptor 1 lets the finally block restore standard output
                // even when an assertion fails.
                int stdout = dup(1);
                dup2(file.SafeFileHandle.DangerousGetHandle().ToInt32(), 1);
                try
                {
                    ((Button)form.Controls["Button1"]).PerformClick();
                    Assert.Equal(total, Unit.key);
                    ((Button)form.Controls["Button1"]).PerformClick();
                    // The second click gives the same total because the handler zeroes key before
                    // hashing.
                    Assert.Equal(total, Unit.key);
                }
                finally
                {
                    dup2(stdout, 1);
                }
            }
            // Each failed check writes its caption, a colon and its text to standard output, which
            // here goes to the temp file.
            Assert.Equal("nope: sorry\nnope: sorry\n", File.ReadAllText(path));
        }
    }

    /// <summary>
    /// With key at 0xFFFFFFFF, adding a term t wraps to t minus 1, so the term that "a" adds is
    /// 2292690688.
    /// </summary>
    [Theory]
    [InlineData(0xFFFFFFFFu, "a", 2292690687u)]    // the sum wraps
    [InlineData(0u, "hello world", 4043073280u)]   // terms build on each other, shifts use five bits
    public void HashAddsOntoKey(uint key, string text, uint expected)
    {
        Unit.key = key;
        Unit.hash(text);
        Assert.Equal(expected, Unit.key);
    }
}
