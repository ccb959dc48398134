using System.Drawing;

namespace GBasicCS
{
    public static partial class Barcode
    {
        /// <summary>How PrintContext draws a text: font, character height in millimetres, style and angle in degrees.</summary>
        public class PrintTextParam
        {
            public string FontName;
            public float Height;
            public FontStyle Style;
            public int Direction;

            public PrintTextParam(string fontName, float height, FontStyle style, int direction)
            {
                FontName = fontName; Height = height; Style = style; Direction = direction;
            }
        }
    }
}
