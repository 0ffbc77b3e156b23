using System;
using System.Windows.Forms;
using SPVM;
using Xunit;

public class SPVMTests
{
    [Fact]
    public void StartOpensTheWindowWithTheDataProgram()
    {
        string title = null, data = null;
        using (var timer = new Timer { Interval = 50 })
        {
            timer.Tick += (s, e) =>
            {
                var form = Application.OpenForms[0];
                title = form.Text;
                data = form.Controls["txtData"].Text;
                form.Close();
            };
            timer.Start();
            typeof(frmMain).Assembly.EntryPoint.Invoke(null, null);
        }
        Assert.Equal("Spvm keygenme by J. Doe", title);
        Assert.Equal("7050501E706421336435362621", data);
    }

    [Theory]
    [InlineData("10")]  // a wrong signature
    [InlineData("XY")]  // not hex: an exception
    public void ActionShowsNothingForASignatureThatFails(string signature)
    {
        using (var form = new frmMain())
        {
            form.Show();
            form.Controls["txtSignature"].Text = signature;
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
            Assert.StartsWith("Welcome to my new creation.", Boxes.Message(box));
        }
    }

    [Theory]
    [InlineData("03", 3)]              // mov R0 = R3
    [InlineData("0312", 9)]            // add
    [InlineData("0322", -3)]           // sub
    [InlineData("0332", 18)]           // mul
    [InlineData("0243", 2)]            // div
    [InlineData("530260", 3)]          // push R3, R0 = R2, pop into R0
    [InlineData("1E03", 9)]            // "1E": R3 += R2, destination 3 and source 2
    [InlineData("02177411", 15)]       // R0 = 6, R1 = 3, R1 = key, R0 += R1
    [InlineData("030", 3)]             // the odd trailing character is ignored
    public void ExecuteRunsEachOperation(string code, double expected)
    {
        // The key starts on cleared R0 and R1: 0 + R3 + R2 = 9, and the caller's R0 comes back.
        Assert.Equal(expected, new SPVM.SPVM(code, "1312", 6.0, 3.0).Execute());
    }

    [Theory]
    [InlineData("70", "08", "Access denied.")]     // the key writes R2
    [InlineData("70", "50", "Access denied.")]     // the key pushes: operation 5
    [InlineData("80", "", "Illegal operation.")]
    public void ExecuteRefuses(string code, string key, string message)
    {
        var error = Assert.Throws<Exception>(() => new SPVM.SPVM(code, key, 6.0, 3.0).Execute());
        Assert.Equal(message, error.Message);
    }

    [Fact]
    public void RandomRegistersStayInTheirRanges()
    {
        var rand = new Random(7);
        for (int i = 0; i < 100; i++)
        {
            Assert.InRange(new SPVM.SPVM("02", "", rand).Execute(), -1 / 31415.0, 1 / 31415.0);
            Assert.InRange(new SPVM.SPVM("03", "", rand).Execute(), -10.0, 10.0);
        }
    }
}
