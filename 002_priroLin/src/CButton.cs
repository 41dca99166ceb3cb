/*
 * Models a rectangular button that is painted onto a caller-supplied Graphics rather than being a
 * control. Setting location or buttonSize rebuilds the hit rectangle, border path and region.
 * Setting Text builds the text outline from the current font name, size, location and button size,
 * so those should be set first. The owner forwards pointer moves and clicks to MouseMove and
 * MouseClickIn, which raise MouseChanged on each hover change, and calls DrawButton to paint.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace priroLin
{
    [Serializable]
    public class cButton
    {

        #region "DECLARATIONS"
        public delegate void MouseChangedEventHandler();
        /// <summary>
        /// Backing delegate for MouseChanged; it stays null until a handler is added, which is why
        /// every raise site checks it first.
        /// </summary>
        private MouseChangedEventHandler MouseChangedEvent;


        protected Size _buttonSize;
        protected string _fontStyle;
        protected Point _location;
        protected bool _enabled;
        protected cButtonColorProperties _colorProperties = null;
        protected string _text;
        protected float _textSize;
        protected Region _reg;
        protected Rectangle rect;

        /// <summary>
        /// The paths are excluded from serialization, so after deserializing they stay null until
        /// Text, location or buttonSize is set again.
        /// </summary>
        [NonSerialized]
        protected GraphicsPath textPath; 

        [NonSerialized]
        protected GraphicsPath borderPath; 

        /// <summary>
        /// True while the last reported pointer position lay inside rect; only changes of this flag
        /// raise MouseChanged.
        /// </summary>
        protected bool mouseIn;

        #endregion

        #region "EVENTS"

        public event MouseChangedEventHandler MouseChanged
        {
            add
            {
                MouseChangedEvent = (MouseChangedEventHandler)System.Delegate.Combine(MouseChangedEvent, value);
            }
            remove
            {
                MouseChangedEvent = (MouseChangedEventHandler)System.Delegate.Remove(MouseChangedEvent, value);
            }
        }


        #endregion

        #region "FUNCTIONS"

        /// <summary>
        /// Builds the outline of _text at _location, then moves it to sit roughly centred across
        /// the button. It reads _fontStyle, _textSize, _location and _buttonSize, and a later
        /// change to location or size does not move the text.
        /// </summary>
        private void CreateTextPath()
        {
            
            Font f = new Font(_fontStyle, _textSize);
            textPath = new GraphicsPath();
            Point hc;

            textPath.AddString(_text, f.FontFamily, (int)FontStyle.Regular, f.Size, new PointF((float)_location.X, (float)_location.Y), StringFormat.GenericDefault);
            RectangleF rectBound = textPath.GetBounds();
            // This is the offset that would centre the text bounds; for example, width 100 and
            // text width 40 give X = round(50 - 20) = 30.
            hc = new Point(checked((int)Math.Round((double)_buttonSize.Width / 2 - (double)rectBound.Width / 2f)), checked((int)Math.Round((double)_buttonSize.Height / 2 - (double)rectBound.Height / 2f)));

            // X ends 3 pixels left of centre (30 becomes 27), and Y is fixed at 6 whatever was
            // computed, so the path moves by (27, 6).
            hc.X -= 3;
            hc.Y = 6;
            var translateMatrix = new Matrix();
            translateMatrix.TransformPoints(textPath.PathPoints);
            translateMatrix.Translate(hc.X, hc.Y);
            textPath.Transform(translateMatrix);
        }

        /// <summary>
        /// Called by both setters, so rect, the outline path and the region always match the
        /// current location and size.
        /// </summary>
        private void CreateBorderPath()
        {
            rect = new Rectangle(_location, _buttonSize);
            borderPath = new GraphicsPath();
            borderPath.AddRectangle(rect);
            _reg = new Region(borderPath);
        }
        #endregion

        #region "PROPERTIES"

        public cButtonColorProperties colorProperties
        {
            get
            {
                return _colorProperties;
            }
            set
            {
                _colorProperties = value;
            }
        }
        public string Text
        {
            get
            {
                return _text;
            }
            set
            {
                _text = value;
                CreateTextPath();
            }
        }
        public bool Enabled
        {
            get
            {
                return _enabled;
            }
            set
            {
                _enabled = value;
            }

        }
        public string fontStyle
        {
            get
            {
                return _fontStyle;
            }
            set
            {
                _fontStyle = value;
            }
        }
        public float textSize
        {
            get
            {
                return _textSize;
            }
            set
            {
                _textSize = value;
            }
        }
        public Point location
        {
            get
            {
                return _location;
            }
            set
            {
                _location = value;
                CreateBorderPath();
            }
        }
        public Size buttonSize
        {
            get
            {
                return _buttonSize;
            }
            set
            {
                _buttonSize = value;
                CreateBorderPath();
            }
        }

        #endregion

        #region "GENERIC SUBS"

        public void MouseOut()
        {
            if (!_enabled)
                return;
            if (mouseIn)
            {
                mouseIn = false;
                if (MouseChangedEvent != null)
                {
                    MouseChangedEvent();
                }
            }
        }

        /// <summary>
        /// Fills with a diagonal gradient from top-left to bottom-right, picked by hover state,
        /// then strokes the border and text outline; a disabled button gets a flat dark grey fill.
        /// It needs colorProperties and both paths set, and any exception, such as from one of them
        /// being null, ends drawing at that point without being raised.
        /// </summary>
        public virtual void DrawButton(ref Graphics g)
        {
            try
            {
                if (_enabled)
                {
                    if (mouseIn)
                    {
                        g.FillPath(new LinearGradientBrush(_location, new Point(checked(_location.X + _buttonSize.Width), checked(_location.Y + _buttonSize.Height)), _colorProperties.mouseovercolor1, _colorProperties.mouseovercolor2), borderPath);
                    }
                    else
                    {
                        g.FillPath(new LinearGradientBrush(_location, new Point(checked(_location.X + _buttonSize.Width), checked(_location.Y + _buttonSize.Height)), _colorProperties.backColor1, _colorProperties.backColor2), borderPath);
                    }
                    // Anti-aliasing is turned on after the fill, so it affects only the outlines,
                    // and it stays set on the caller's Graphics.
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

        /// <summary>
        /// Raises MouseChanged only on a transition, so repeated moves inside or outside raise
        /// nothing. The comparisons are strict: with rect at (10,10) and size 50, X = 10 or X = 60
        /// counts as outside.
        /// </summary>
        public void MouseMove(MouseEventArgs e)
        {
            if (!_enabled)
                return;
            if (e.X > rect.Left & e.X < rect.Right)
            {
                if (e.Y > rect.Top & e.Y < rect.Bottom)
                {
                    if (mouseIn == false)
                    {
                        mouseIn = true;
                        if (MouseChangedEvent != null)
                        {
                            MouseChangedEvent();
                        }
                    }
                }
                else if (mouseIn == true)
                {
                    mouseIn = false;
                    if (MouseChangedEvent != null)
                    {
                        MouseChangedEvent();
                    }
                }
            }
            else if (mouseIn == true)
            {
                mouseIn = false;
                if (MouseChangedEvent != null)
                {
                    MouseChangedEvent();
                }
            }
        }

        /// <summary>
        /// Returns true for a click strictly inside rect on an enabled button, after clearing hover
        /// through MouseOut, which raises MouseChanged if the pointer was inside.
        /// </summary>
        public virtual bool MouseClickIn(MouseEventArgs e)
        {
            
            if (!_enabled)
            {
                return (false);
            }

            if (e.X > rect.Left & e.X < rect.Right & e.Y > rect.Top & e.Y < rect.Bottom)
            {
                MouseOut();
                return true;
            }
            return false;
        }
        #endregion
    }
}
