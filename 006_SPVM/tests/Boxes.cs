using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

static class Boxes
{
    // Clicks the button with a timer running, which ticks inside each message box's modal loop,
    // keeps the box and closes it.
    public static List<Form> Click(Control button)
    {
        var boxes = new List<Form>();
        using (var timer = new Timer { Interval = 50 })
        {
            timer.Tick += (s, e) =>
            {
                foreach (var box in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name == "MessageBoxForm").ToList())
                {
                    boxes.Add(box);
                    box.Close();
                }
            };
            timer.Start();
            ((Button)button).PerformClick();
        }
        return boxes;
    }

    public static string Message(Form box)
    {
        return (string)box.GetType().GetField("msgbox_text", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).GetValue(box);
    }
}
