/*
 * Extends cButton with a checked flag that changes only how the button is painted; nothing here
 * flips it on a click, so the owner sets @checked. Fill colours come from uncheckedColor for the
 * normal and hover states, and from a fixed green gradient when checked. The border and text still
 * come from the inherited colorProperties, which this constructor does not create.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace priroLin
{
    [Serializable]
    public class cButtonToggle : cButton
    {
        #region "DECLARATIONS"
        private bool _checked;

        /// <summary>
        /// Only uncheckedColor gets a default here, and colorProperties stays null until assigned,
        /// so until then drawing stops at the border. The field initializer below runs before this
        /// body, so the instance created here is kept.
        /// </summary>
        public cButtonToggle()
        {
            _checked = false;
            _uncheckedColor = new cButtonColorProperties();
        }

        private cButtonColorProperties _uncheckedColor = null;

        #endregion

        #region "PROPERTIES"
        public cButtonColorProperties uncheckedColor
        {
            get
            {
                return _uncheckedColor;
            }
            set
            {
                _uncheckedColor = value;
            }
        }


        public bool @checked
        {
            get
            {
                return _checked;
            }
            set
            {
                _checked = value;
            }
        }
        #endregion

        #region "GENERIC SUBS"    

        /// <summary>
        /// When checked, the base drawing runs first and the fill below paints over it. Hover
        /// always uses uncheckedColor's mouse-over colours, even on a checked button, and only a
        /// checked button without hover shows green.
        /// </summary>
        public override void DrawButton(ref Graphics g)
        {
            if (_checked)
                base.DrawButton(ref g);

            try
            {
                if (_enabled)
                {
                    if (mouseIn)
                    {
                        g.FillPath(new LinearGradientBrush(_location, new Point(checked(_location.X + _buttonSize.Width), checked(_location.Y + _buttonSize.Height)), _uncheckedColor.mouseovercolor1, _uncheckedColor.mouseovercolor2), borderPath);
                    }
                    else if (_checked)
                    {
                        g.FillPath(new LinearGradientBrush(_location, new Point(checked(_location.X + _buttonSize.Width), checked(_location.Y + _buttonSize.Height)), Color.Green, Color.DarkSeaGreen), borderPath);
                    }
                    else
                    {
                        g.FillPath(new LinearGradientBrush(_location, new Point(checked(_location.X + _buttonSize.Width), checked(_location.Y + _buttonSize.Height)), _uncheckedColor.backColor1, _uncheckedColor.backColor2), borderPath);
                    }
                    g.SmoothingMode = SmoothingMode.AntiAlias;
                    g.DrawPath(_colorProperties.BorderPen, borderPath);

                    g.DrawPath(new Pen(_colorProperties.TextColor), textPath);
                }
                else
                {
                    g.FillPath(Brushes.DarkGray, borderPath);
                    g.SmoothingMode = SmoothingMode.AntiAlias;
                    g.DrawPath(_colorProperties.BorderPen, borderPath);
                    g.DrawPath(new Pen(_colorProperties.TextColor), textPath);
                }
            }
            catch (Exception ex)
            {
            }
        }
        #endregion

    }
}
