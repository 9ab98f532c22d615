// Stand-in for the outside library TD.Eyefinder (HeaderControl, a container panel with a header),
// which no package registry serves. Only the members that part 002 uses: a WinForms Panel that
// draws a header band showing its Text in HeaderFont and lays its child controls out below it.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace TD.Eyefinder
{
    /// <summary>The look of the header band; the designers name these values.</summary>
    public enum HeaderStyle
    {
        Standard = 0,
        Secondary = 1,
        Perspective,
        Very_Big,
        XP,
        Style1,
        Style2,
        Style3,
        RedOpaque,
        Light,
        GradientSilver,
        Enhanced,
        Accent1,
        Colored,
        CauseControl,
    }

    public class HeaderControl : Panel
    {
        private Font _headerFont;
        private Font _boldFont;
        private HeaderStyle _headerStyle;

        public HeaderControl()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true);
        }

        public Font HeaderFont
        {
            get => _headerFont ?? (_boldFont = _boldFont ?? new Font(Font, FontStyle.Bold));
            set { _headerFont = value; PerformLayout(); Invalidate(); }
        }

        public HeaderStyle HeaderStyle
        {
            get => _headerStyle;
            set { _headerStyle = value; Invalidate(); }
        }

        // The designers leave the header font's height for the band (19 px for their 12 pt Tahoma)
        // and place the children below it, so the band takes no more than that.
        private int HeaderHeight => HeaderFont.Height;

        /// <summary>The children are laid out in the area below the header.</summary>
        public override Rectangle DisplayRectangle
        {
            get
            {
                Rectangle r = base.DisplayRectangle;
                return new Rectangle(r.X, r.Y + HeaderHeight, r.Width, Math.Max(0, r.Height - HeaderHeight));
            }
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var band = new Rectangle(0, 0, ClientSize.Width, HeaderHeight);
            if (band.Width <= 0) return;
            // The primary styles get the dark caption colours, the secondary ones the light ones.
            bool secondary = _headerStyle == HeaderStyle.Secondary || _headerStyle == HeaderStyle.Light;
            Color from = secondary ? SystemColors.InactiveCaption : SystemColors.ActiveCaption;
            Color to = secondary ? SystemColors.Control : SystemColors.GradientActiveCaption;
            Color text = secondary ? SystemColors.InactiveCaptionText : SystemColors.ActiveCaptionText;
            using (var brush = new LinearGradientBrush(band, from, to, LinearGradientMode.Vertical))
                e.Graphics.FillRectangle(brush, band);
            TextRenderer.DrawText(e.Graphics, Text, HeaderFont, new Rectangle(4, 0, band.Width - 8, band.Height), text,
                TextFormatFlags.VerticalCenter | TextFormatFlags.Left | TextFormatFlags.EndEllipsis);
        }
    }
}
