/*
 * Holds the colours and pen used to paint a cButton: two gradient colours for the normal fill, two
 * for the hover fill, the text outline colour and the border pen. The constructor gives every
 * value a default, so a new instance can be used for drawing straight away.
 */
using System;
using System.Drawing;

namespace priroLin
{
    [Serializable]
    public class cButtonColorProperties
    {
        private Color _backColor1;
        private Color _backColor2;
        private Color _mouseOverColor1;
        private Color _mouseovercolor2;
        private Color _textColor;
        private Pen _borderPen;
        /// <summary>
        /// The defaults are a steel blue gradient normally, goldenrod to light yellow on hover,
        /// black text and a black border pen 2 pixels wide.
        /// </summary>
        public cButtonColorProperties()
        {
            _backColor1 = Color.SteelBlue;
            _backColor2 = Color.LightSteelBlue;
            _mouseOverColor1 = Color.Goldenrod;
            _mouseovercolor2 = Color.LightYellow;
            _textColor = Color.Black;
            _borderPen = new Pen(Color.Black, 2.0F);
        }

        /// <summary>
        /// The Pen object itself is stored and returned, so every button given this instance draws
        /// its border with that same Pen.
        /// </summary>
        public Pen BorderPen
        {
            get
            {
                return _borderPen;
            }
            set
            {
                _borderPen = value;
            }
        }
        public Color backColor1
        {
            get
            {
                return _backColor1;
            }
            set
            {
                _backColor1 = value;
            }
        }
        public Color backColor2
        {
            get
            {
                return _backColor2;
            }
            set
            {
                _backColor2 = value;
            }
        }
        public Color mouseovercolor1
        {
            get
            {
                return _mouseOverColor1;
            }
            set
            {
                _mouseOverColor1 = value;
            }
        }
        public Color mouseovercolor2
        {
            get
            {
                return _mouseovercolor2;
            }
            set
            {
                _mouseovercolor2 = value;
            }
        }
        public Color TextColor
        {
            get
            {
                return _textColor;
            }
            set
            {
                _textColor = value;
            }
        }
    }
}
