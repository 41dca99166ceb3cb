using System;
using System.Drawing;
using System.Windows.Forms;
using priroLin;

namespace ButtonExample
{
    // Hosts one cButton and one cButtonToggle: draws them from Paint and forwards the mouse.
    class ExampleForm : Form
    {
        private readonly cButton button = new cButton();
        private readonly cButtonToggle toggle = new cButtonToggle();
        private int clicks;

        public ExampleForm()
        {
            Text = "priroLin buttons";
            ClientSize = new Size(260, 120);
            // Double buffering keeps the full-form repaints on every mouse change from flickering.
            DoubleBuffered = true;
            Place(button, "Click me", new Point(20, 40));
            Place(toggle, "Toggle", new Point(140, 40));
            // Either control raising MouseChanged makes the form repaint.
            button.MouseChanged += Invalidate;
            toggle.MouseChanged += Invalidate;
            Paint += (s, e) =>
            {
                Graphics g = e.Graphics;
                // DrawButton takes its Graphics by ref, and a property like e.Graphics cannot be
                // passed by ref, so it goes through a local.
                button.DrawButton(ref g);
                toggle.DrawButton(ref g);
                g.DrawString("Clicks: " + clicks, Font, Brushes.Black, 20, 90);
            };
            MouseMove += (s, e) => { button.MouseMove(e); toggle.MouseMove(e); };
            // MouseMove stops firing once the pointer leaves the form, so MouseOut is called here
            // to clear any hover state.
            MouseLeave += (s, e) => { button.MouseOut(); toggle.MouseOut(); };
            MouseClick += (s, e) =>
            {
                if (button.MouseClickIn(e)) clicks++;
                // The form flips the toggle's checked state itself when a click lands inside it.
                if (toggle.MouseClickIn(e)) toggle.@checked = !toggle.@checked;
                Invalidate();
            };
        }

        /// <summary>
        /// Also takes the toggle, since cButtonToggle converts to cButton; each control gets new
        /// colors, Arial 10, and a 100x30 box at the given point.
        /// </summary>
        private static void Place(cButton b, string text, Point where)
        {
            b.colorProperties = new cButtonColorProperties();
            b.fontStyle = "Arial";
            b.textSize = 10;
            b.location = where;
            b.buttonSize = new Size(100, 30);
            b.Text = text;
            b.Enabled = true;
        }

        [STAThread]
        static void Main()
        {
            Application.Run(new ExampleForm());
        }
    }
}
