using System;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;
using RallaLor.Framework.Dao;
using Xunit;

// The tests create forms; one thread at a time keeps mono's WinForms happy.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace RallaLor.Framework.Tests
{
    /// <summary>
    /// Answers the modal windows (message boxes, the save dialog) that code under test opens on
    /// this thread: a timer presses the button with the given text, or closes the window, and
    /// records each one as "caption: text". With a file name it fills a file dialog's name box.
    /// </summary>
    internal sealed class DialogAnswerer : IDisposable
    {
        public readonly List<string> Shown = new List<string>();
        private readonly Timer timer = new Timer();
        private readonly string button;
        private readonly string fileName;

        public DialogAnswerer(string button, string fileName = null)
        {
            this.button = button;
            this.fileName = fileName;
            timer.Interval = 50;
            timer.Tick += Answer;
            timer.Start();
        }

        private void Answer(object sender, EventArgs e)
        {
            List<Form> forms = new List<Form>();
            foreach (Form f in Application.OpenForms) if (f.Modal) forms.Add(f);
            foreach (Form f in forms)
            {
                // mono's MessageBoxForm keeps its text in a private field
                FieldInfo text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                Shown.Add(f.Text + ": " + (text == null ? "" : text.GetValue(f)));
                Button press = null;
                foreach (Control c in All(f))
                {
                    if (fileName != null && c.GetType() == typeof(ComboBox) && ((ComboBox)c).DropDownStyle == ComboBoxStyle.DropDown) c.Text = fileName;
                    if (c is Button && c.Text == button && press == null) press = (Button)c;
                }
                if (press != null) press.PerformClick(); else f.Close();
            }
        }

        private static IEnumerable<Control> All(Control parent)
        {
            foreach (Control c in parent.Controls)
            {
                yield return c;
                foreach (Control child in All(c)) yield return child;
            }
        }

        public void Dispose()
        {
            timer.Dispose();
        }
    }

    /// <summary>
    /// A DAO as the programs write them: [Persistent] columns, each with its HasBeenSet flag,
    /// which the setter raises.
    /// </summary>
    public class Person : EntityDao
    {
        public override string DBTable() { return "Persons"; }

        private string name; private int? age; private bool active; private DateTime? born; private Person partner;

        [Persistent] public string Name { get { return name; } set { name = value; NameHasBeenSet = true; } }
        public bool NameHasBeenSet { get; set; }
        [Persistent] public int? Age { get { return age; } set { age = value; AgeHasBeenSet = true; } }
        public bool AgeHasBeenSet { get; set; }
        [Persistent] public bool Active { get { return active; } set { active = value; ActiveHasBeenSet = true; } }
        public bool ActiveHasBeenSet { get; set; }
        [Persistent] public DateTime? Born { get { return born; } set { born = value; BornHasBeenSet = true; } }
        public bool BornHasBeenSet { get; set; }
        [Persistent] public Person Partner { get { return partner; } set { partner = value; PartnerHasBeenSet = true; } }
        public bool PartnerHasBeenSet { get; set; }

        public override string ToString() { return name; }
    }
}
