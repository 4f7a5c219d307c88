/*
 * Displays either a System.Drawing image or a RALNEZO image inside a scrollable control. It places
 * the picture by size mode and zoom factor, drawing the source rectangle into a computed
 * destination rectangle. Changes to the image, source rectangle, zoom, size mode or scroll setting
 * run through ResetScrollbars, which sizes AutoScrollMinSize in Normal mode, and TryRepaint, which
 * invalidates when AutoRepaint is on. An attached RubberBand reports drag rectangles; when a drag
 * ends with a button in ZoomToRect mode, ZoomToRect computes a new zoom and scroll position and
 * switches to Normal mode. The flags m_ignoreScroll and m_ignoreSizeChanged suppress re-entrant
 * scroll and resize handling while the control changes its own size or scrolling.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace RALNEZO.Windows.Forms {
    [ToolboxBitmap(typeof(System.Drawing.Bitmap))]
    public class PictureBox : ScrollableControl, System.IDisposable {
        /// <summary>
        /// Normal draws at Zoom with scrolling, StretchImage fills the client area, AutoSize
        /// resizes the control to the zoomed image, CenterImage centers the zoomed image, and
        /// FitImage scales the image to fit while keeping its aspect ratio.
        /// </summary>
        public enum PictureBoxSizeMode {
            Normal,
            StretchImage,
            AutoSize,
            CenterImage,
            FitImage
        }
        /// <summary>
        /// Selects what a completed rubber-band drag with a given button does; ZoomToRect passes
        /// the dragged rectangle to the ZoomToRect method.
        /// </summary>
        public enum InteractiveMode {
            None,
            ZoomToRect
        }
        private System.ComponentModel.Container components = null;
        private BorderStyle m_borderStyle = BorderStyle.None;
        private PictureBoxSizeMode m_sizeMode = PictureBoxSizeMode.Normal;
        /// <summary>
        /// Size restored when leaving AutoSize mode; recorded on entering AutoSize and again on
        /// each outside resize while in it.
        /// </summary>
        private Size m_oldSize = Size.Empty;
        /// <summary>
        /// Set while the control changes its own Size so OnSizeChanged does not apply AutoSize
        /// handling again.
        /// </summary>
        private bool m_ignoreSizeChanged;
        // Misc
        private bool m_autoRepaint = true;
        private bool m_backErase = true;
        private System.Drawing.Image m_systemImage = null;
        private RALNEZO.Drawing.Image m_ralnezoImage = null;
        // Display
        private double m_zoom = 1.0;
        // Scrolling
        private bool m_autoScroll = true;
        /// <summary>
        /// While true, the AutoScroll setter and ResetScrollbars do nothing; held around internal
        /// changes to scrolling state.
        /// </summary>
        private bool m_ignoreScroll = false;
        /// <summary>
        /// Portion of the image, in image pixels, that is drawn; reset to the whole image when an
        /// image is assigned and to Empty when it is cleared.
        /// </summary>
        private Rectangle m_sourceRect = Rectangle.Empty;
        // Interactive mode
        private InteractiveMode m_leftButtonInteractiveMode = InteractiveMode.ZoomToRect;
        private InteractiveMode m_rightButtonInteractiveMode = InteractiveMode.None;
        private RubberBand m_rubberBand = new RubberBand();

        /// <summary>
        /// ResizeRedraw repaints on every resize because the destination rectangle depends on the
        /// client size.
        /// </summary>
        public PictureBox() {
            InitializeComponent();
            SetStyle(ControlStyles.ResizeRedraw, true);
            SetStyle(ControlStyles.ContainerControl, true);
            // Double Buffer to avoid flicker in redraw.
            SetStyle(ControlStyles.DoubleBuffer, true);
            SetStyle(ControlStyles.Selectable, false);
            SetStyle(ControlStyles.SupportsTransparentBackColor, true);

            // Applies the stored AutoScroll default; with no image yet, no scroll area is
            // computed.
            AutoScroll = m_autoScroll;
            HScroll = false;
            VScroll = false;
            // Setup rubberband.
            m_rubberBand.Owner = this;
            // RubberBandButtonOptions is a struct, so each option set is read out, changed and
            // written back through the indexer; changing the copy alone would have no effect. Only
            // the left button starts enabled, matching the default ZoomToRect/None interactive
            // modes.
            RubberBandButtonOptions options;
            options = m_rubberBand[MouseButtons.Left];
            options.Enabled = true;
            m_rubberBand[MouseButtons.Left] = options;
            options = m_rubberBand[MouseButtons.Right];
            options.Enabled = false;
            m_rubberBand[MouseButtons.Right] = options;
            // Drag results come back through OnRubberBandTracking.
            m_rubberBand.OnTracking += new RubberBand.Tracking(OnRubberBandTracking);
        }

        /// <summary>
        /// Exposes the protected Control.GetStyle publicly.
        /// </summary>
        public new bool GetStyle(ControlStyles flag) {
            return base.GetStyle(flag);
        }

        public void Dispose() {
            base.Dispose();
            components.Dispose();
        }

        private void InitializeComponent() {
            this.components = new System.ComponentModel.Container();
        }

        public BorderStyle BorderStyle {
            get {
                return m_borderStyle;
            }
            set {
                m_borderStyle = value;
                // UpdateStyles makes the control reread CreateParams, where the border style
                // becomes window styles.
                UpdateStyles();
            }
        }

        /// <summary>
        /// None clears both border bits, FixedSingle sets only the plain border, and Fixed3D sets
        /// only the sunken client edge.
        /// </summary>
        protected override CreateParams CreateParams {
            get {
                CreateParams cp = base.CreateParams;
                switch(m_borderStyle) {
                    case BorderStyle.None:
                        cp.Style &= ~0x00800000;    // WS_BORDER
                        cp.ExStyle &= ~0x00000200; // WS_EX_CLIENTEDGE
                        break;
                    case BorderStyle.FixedSingle:
                        cp.Style |= 0x00800000;     // WS_BORDER
                        cp.ExStyle &= ~0x00000200; // WS_EX_CLIENTEDGE
                        break;
                    case BorderStyle.Fixed3D:
                        cp.Style &= ~0x00800000;    // WS_BORDER
                        cp.ExStyle |= 0x00000200;  // WS_EX_CLIENTEDGE
                        break;
                }
                return cp;
            }
        }

        /// <summary>
        /// When false, property setters no longer invalidate the control, so changes show only on
        /// the next repaint from elsewhere.
        /// </summary>
        public bool AutoRepaint {
            get {
                return m_autoRepaint;
            }
            set {
                m_autoRepaint = value;
            }
        }
        /// <summary>
        /// When false, OnPaintBackground does nothing, so the margins around the image are not
        /// erased.
        /// </summary>
        public bool BackErase {
            get {
                return m_backErase;
            }
            set {
                m_backErase = value;
                TryRepaint();
            }
        }

        public PictureBoxSizeMode SizeMode {
            get {
                return m_sizeMode;
            }
            set {
                // Keeps OnSizeChanged from applying its AutoSize handling while this setter
                // resizes the control itself.
                m_ignoreSizeChanged = true;
                // Whenever the current mode is AutoSize, the size saved before AutoSize took over
                // is restored first, whatever the new mode.
                if(m_sizeMode == PictureBoxSizeMode.AutoSize) {
                    Size = m_oldSize;
                }
                switch(value) {
                    case PictureBoxSizeMode.Normal:
                        // Assigned before AutoScroll so the AutoScroll setter sees Normal and
                        // applies the remembered value to the base control instead of only storing
                        // it.
                        m_sizeMode = value;
                        AutoScroll = m_autoScroll;
                        m_rubberBand.ClipRectangle = GetRubberBandRectangle();
                        m_rubberBand.Enabled = true;
                        break;
                    case PictureBoxSizeMode.FitImage:
                    case PictureBoxSizeMode.StretchImage:
                    case PictureBoxSizeMode.AutoSize:
                    case PictureBoxSizeMode.CenterImage:
                        // FitImage keeps the rubber band enabled so drag-to-zoom still works
                        // there.
                        if(value == PictureBoxSizeMode.FitImage) {
                            m_rubberBand.Enabled = true;
                        }
                        // Only when coming from Normal mode: scrolling is remembered as on if it
                        // was on, base scrolling is turned off, and m_ignoreScroll stays set until
                        // the end of the setter so ResetScrollbars below changes nothing. Rubber
                        // band dragging remains enabled only for FitImage.
                        if(m_sizeMode != PictureBoxSizeMode.AutoSize &&
                         m_sizeMode != PictureBoxSizeMode.StretchImage &&
                         m_sizeMode != PictureBoxSizeMode.CenterImage &&
                         m_sizeMode != PictureBoxSizeMode.FitImage) {
                            if(AutoScroll) {
                                m_autoScroll = true;
                            }
                            m_rubberBand.ClipRectangle = GetRubberBandRectangle();
                            m_rubberBand.Enabled = (value == PictureBoxSizeMode.FitImage);
                            AutoScroll = false;
                            m_ignoreScroll = true;
                        }
                        break;
                }
                m_sizeMode = value;
                // On entering AutoSize the control takes the zoomed source size; e.g. source
                // 200x100 at zoom 1.5 gives 300x150.
                if(m_sizeMode == PictureBoxSizeMode.AutoSize) {
                    m_oldSize = Size;
                    if(WeHaveImage) {
                        Size = GetZoomedSrcSize(GetSrcRectangle());
                    }
                }
                ResetScrollbars();
                TryRepaint();
                m_ignoreScroll = false;
                m_ignoreSizeChanged = false;
            }
        }
        /// <summary>
        /// True when either image is set; if both are set, OnPaint draws SystemImage.
        /// </summary>
        private bool WeHaveImage {
            get {
                return (SystemImage != null) || (RALNEZOImage != null);
            }
        }

        public System.Drawing.Image SystemImage {
            get {
                return m_systemImage;
            }
            set {
                // The whole image becomes the source; SourceRectangle repaints.
                m_systemImage = value;
                SourceRectangle = (value == null) ? Rectangle.Empty : new Rectangle(0, 0, value.Width, value.Height);
            }
        }
        [Browsable(false)]
        public RALNEZO.Drawing.Image RALNEZOImage {
            get {
                return m_ralnezoImage;
            }
            // Like SystemImage, the whole image becomes the source rectangle, whose setter resets
            // scrollbars and repaints.
            set {
                m_ralnezoImage = value;
                SourceRectangle = (value == null) ? Rectangle.Empty : new Rectangle(0, 0, value.Width, value.Height);
            }
        }

        /// <summary>
        /// Not clipped to the image bounds; in Normal mode its size times Zoom becomes the
        /// scrollable area.
        /// </summary>
        public Rectangle SourceRectangle {
            get {
                return m_sourceRect;
            }
            set {
                m_sourceRect = value;
                ResetScrollbars();
                TryRepaint();
            }
        }


        /// <summary>
        /// In the non-Normal modes the value is only remembered in m_autoScroll for a later return
        /// to Normal, leaving base scrolling off. In Normal mode it is applied to the base control,
        /// and turning it on recomputes the scroll area when an image is set. While m_ignoreScroll
        /// is set, the assignment is dropped entirely.
        /// </summary>
        public override bool AutoScroll {
            get {
                return base.AutoScroll;
            }
            set {
                if(!m_ignoreScroll) {
                    if(SizeMode == PictureBoxSizeMode.AutoSize || SizeMode == PictureBoxSizeMode.StretchImage || SizeMode == PictureBoxSizeMode.CenterImage || SizeMode == PictureBoxSizeMode.FitImage) {
                        m_autoScroll = value;
                    }
                    else {
                        if(value) {
                            base.AutoScroll = true;
                            if(WeHaveImage) {
                                ResetScrollbars();
                            }
                            TryRepaint();
                        }
                        else {
                            base.AutoScroll = false;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Scale from source pixels to client pixels; 2.0 draws each image pixel as a 2x2 block. A
        /// zero value is stored but triggers no refresh, and outside Normal mode no refresh happens
        /// here.
        /// </summary>
        public double Zoom {
            get {
                return m_zoom;
            }
            set {
                m_zoom = value;
                if(m_zoom != 0 && SizeMode == PictureBoxSizeMode.Normal) {
                    ResetScrollbars();
                    TryRepaint();
                }
            }
        }
        [Browsable(false)]
        public InteractiveMode LeftButtonInteractiveMode {
            get {
                return m_leftButtonInteractiveMode;
            }
            // Enables the left button on the rubber band only for ZoomToRect; the options struct
            // is copied out and written back.
            set {
                m_leftButtonInteractiveMode = value;
                RubberBandButtonOptions options = m_rubberBand[MouseButtons.Left];
                switch(m_leftButtonInteractiveMode) {
                    case InteractiveMode.None:
                        options.Enabled = false;
                        break;
                    case InteractiveMode.ZoomToRect:
                        options.Enabled = true;
                        break;
                }
                m_rubberBand[MouseButtons.Left] = options;
            }
        }

        [Browsable(false)]
        public InteractiveMode RightButtonInteractiveMode {
            get {
                return m_rightButtonInteractiveMode;
            }
            // Same as the left-button setter, for the right button.
            set {
                m_rightButtonInteractiveMode = value;
                RubberBandButtonOptions options = m_rubberBand[MouseButtons.Right];
                switch(m_rightButtonInteractiveMode) {
                    case InteractiveMode.None:
                        options.Enabled = false;
                        break;
                    case InteractiveMode.ZoomToRect:
                        options.Enabled = true;
                        break;
                }
                m_rubberBand[MouseButtons.Right] = options;
            }
        }

        /// <summary>
        /// Lets callers change frame styles, OwnerDraw or the clip, and subscribe to OnTracking.
        /// </summary>
        [Browsable(false)]
        public RubberBand RubberBand {
            get {
                return m_rubberBand;
            }
        }

        /// <summary>
        /// In Normal mode the scroll offset is removed, the result is divided by Zoom and rounded,
        /// then shifted by the source origin. With AutoScrollPosition x -50, zoom 2 and source left
        /// 10, client x 30 gives (30+50)/2+0.5 = 40.5, truncated to 40, plus 10 = 50. The other
        /// modes scale each axis by source size over destination size.
        /// </summary>
        public Point ClientToPicture(Point pointSrc) {
            Point returnedPoint = Point.Empty;
            switch(SizeMode) {
                case PictureBoxSizeMode.Normal:
                    returnedPoint.X = (int)(((double)pointSrc.X - (double)AutoScrollPosition.X) / m_zoom + 0.5) + m_sourceRect.Left;
                    returnedPoint.Y = (int)(((double)pointSrc.Y - (double)AutoScrollPosition.Y) / m_zoom + 0.5) + m_sourceRect.Top;
                    break;
                case PictureBoxSizeMode.StretchImage:
                case PictureBoxSizeMode.AutoSize:
                case PictureBoxSizeMode.CenterImage:
                case PictureBoxSizeMode.FitImage:
                default:
                    Rectangle dstRect = GetDstRectangle();
                    Rectangle srcRect = GetSrcRectangle();
                    double xScale = (double)dstRect.Width / srcRect.Width;
                    double yScale = (double)dstRect.Height / srcRect.Height;
                    returnedPoint.X = (int)((pointSrc.X - dstRect.Left) / xScale + 0.5) + srcRect.Left;
                    returnedPoint.Y = (int)((pointSrc.Y - dstRect.Top) / yScale + 0.5) + srcRect.Top;
                    break;
            }
            return returnedPoint;
        }
        /// <summary>
        /// Inverse of the Normal-mode mapping in ClientToPicture, truncating instead of rounding;
        /// in the other modes the point is returned unchanged.
        /// </summary>
        public Point PictureToClient(Point pointSrc) {
            Point returedPoint = Point.Empty;
            switch(SizeMode) {
                case PictureBoxSizeMode.Normal:
                    returedPoint.X = (int)((pointSrc.X - m_sourceRect.Left) * m_zoom + AutoScrollPosition.X);
                    returedPoint.Y = (int)((pointSrc.Y - m_sourceRect.Top) * m_zoom + AutoScrollPosition.Y);
                    break;
                case PictureBoxSizeMode.StretchImage:
                case PictureBoxSizeMode.AutoSize:
                case PictureBoxSizeMode.CenterImage:
                case PictureBoxSizeMode.FitImage:
                    returedPoint = pointSrc;
                    break;
            }
            return returedPoint;
        }

        /// <summary>
        /// Takes a rectangle in client coordinates, possibly reversed by a drag, and picks a zoom
        /// and scroll position so that area fills the client at its own aspect ratio, centered.
        /// Throws InvalidOperationException for an Empty rectangle or a mode other than Normal or
        /// FitImage.
        /// </summary>
        public void ZoomToRect(Rectangle zoomRectOrig) {
            if(zoomRectOrig == Rectangle.Empty) {
                throw (new InvalidOperationException());
            }
            if(SizeMode != PictureBoxSizeMode.Normal && SizeMode != PictureBoxSizeMode.FitImage) {
                throw (new InvalidOperationException());
            }
            // Events on the RALNEZO bitmap stay off during the recalculation and are turned back
            // on before the repaint; RALNEZOImage must be a RALNEZO.Drawing.Bitmap or the cast
            // throws.
            if(RALNEZOImage != null) {
                ((RALNEZO.Drawing.Bitmap)RALNEZOImage).EnableEvents = false;
            }
            Rectangle zoomRect = zoomRectOrig;
            // Normalizes a reversed rectangle: x 100 with width -40 becomes x 60 with width 40.
            if((zoomRect.Width) < 0) {
                zoomRect.X = zoomRect.Left + zoomRect.Width;
                zoomRect.Width *= -1;
            }
            if(zoomRect.Height < 0) {
                zoomRect.Y = zoomRect.Top + zoomRect.Height;
                zoomRect.Height *= -1;
            }
            Size clientSize = ClientRectangle.Size;
            bool hasScroll;
            Size virtualSize = Size.Empty;
            Rectangle virtualRect = Rectangle.Empty;
            bool vScrollShowing = false;
            bool hScrollShowing = false;
            // Despite its name, this holds the on-screen rectangle of the displayed image in
            // client coordinates.
            Rectangle srcRect = GetDstRectangle();
            do {
                hasScroll = false;
                // Fits the zoom rectangle's aspect ratio into the client, first by height, then by
                // width if too wide. With client 400x300 and zoom rectangle 100x50, width
                // 300*100/50 = 600 exceeds 400, so the fit is 400 by 400*50/100 = 200.
                virtualSize.Width = MulDiv(clientSize.Height, zoomRect.Width, zoomRect.Height);
                virtualSize.Height = clientSize.Height;
                if(virtualSize.Width > clientSize.Width) {
                    virtualSize.Width = clientSize.Width;
                    virtualSize.Height = MulDiv(clientSize.Width, zoomRect.Height, zoomRect.Width);
                }
                // Scales the displayed image by the same factor: a displayed width of 800, fitted
                // width 400 and zoom width 100 give a new image width of 3200.
                virtualRect = new Rectangle(0, 0, MulDiv(srcRect.Width, virtualSize.Width, zoomRect.Width), MulDiv(srcRect.Height, virtualSize.Height, zoomRect.Height));
                if(AutoScroll) {
                    if(virtualRect.Width > clientSize.Width) {
                        if(!vScrollShowing) {
                            vScrollShowing = true;
                            hasScroll = true;
                        }
                    }
                    if(virtualRect.Height > clientSize.Height) {
                        if(hScrollShowing) {
                            hScrollShowing = true;
                            hasScroll = true;
                        }
                    }
                }
            }
            while(hasScroll);
            // Shifts the image so the zoom rectangle's top-left lands at the fitted area's corner,
            // then centers the fitted area; in the example the vertical slack adds (300-200)/2 =
            // 50.
            virtualRect.Offset(-MulDiv(zoomRect.Left - srcRect.Left, virtualSize.Width, zoomRect.Width) + (clientSize.Width - virtualSize.Width) / 2, - MulDiv(zoomRect.Top - srcRect.Top, virtualSize.Height, zoomRect.Height) + (clientSize.Height - virtualSize.Height) / 2); 
            // New zoom is the scaled width over the source width; e.g. 3200 over a source width of
            // 1600 gives 2.0.
            m_zoom = (double)virtualRect.Width / (double)GetSrcRectangle().Width;
            // Runs the SizeMode setter even if already Normal, which restores scrolling;
            // ResetScrollbars then sizes the scroll area from the new zoom before the position is
            // set.
            SizeMode = PictureBoxSizeMode.Normal;
            ResetScrollbars();
            // AutoScrollPosition takes positive offsets, so virtualRect's negative left and top
            // become the scrolled distance.
            Point pt = new Point(-virtualRect.Left, -virtualRect.Top);
            AutoScrollPosition = pt;
            if(RALNEZOImage != null) {
                ((RALNEZO.Drawing.Bitmap)RALNEZOImage).EnableEvents = true;
            }
            TryRepaint();
        }

        /// <summary>
        /// The path by which setters repaint; skipped when AutoRepaint is false.
        /// </summary>
        private void TryRepaint() {
            if(m_autoRepaint) {
                Invalidate();
            }
        }
        /// <summary>
        /// The image area is kept out of the erased region to reduce flicker, except for a
        /// transparent RALNEZO image; RALNEZOImage must be a RALNEZO.Drawing.Bitmap for the cast.
        /// </summary>
        protected override void OnPaintBackground(PaintEventArgs e) {
            if(BackErase) {
                if(RALNEZOImage == null || !((RALNEZO.Drawing.Bitmap)RALNEZOImage).Transparent) {
                    // if the image is transparent let the OS handle erasing the background so 
                    // areas that will be transparent in the image will reveal the background set for the control.
                    Region region = new Region(e.Graphics.VisibleClipBounds);
                    // Don't erase the area that will be covered by the image
                    region.Exclude(GetDstRectangle());
                    e.Graphics.Clip = region;
                }
                base.OnPaintBackground(e);
            }
        }

        /// <summary>
        /// Draws the source rectangle of whichever image is set, SystemImage first, into the
        /// destination rectangle from GetDstRectangle.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e) {
            Graphics g = e.Graphics;
            if((SystemImage != null) || (RALNEZOImage != null)) {
                Rectangle imgSrc = GetSrcRectangle();
                Rectangle imgDest = GetDstRectangle();
                Int32 origLeft = 0, origTop = 0;
                // The PaitEventArgs bounding rectangle may not be the just normal client rect.  
                // If it's not we need to adjust it.
                if(g.VisibleClipBounds != RectangleF.Empty) {
                    // Translates the destination by the clip bounds origin, rounded to nearest: a
                    // clip left of 10.4 moves the image 10 pixels left.
                    imgDest.X = imgDest.X - (int)(g.VisibleClipBounds.Left + 0.5f);
                    imgDest.Y = imgDest.Y - (int)(g.VisibleClipBounds.Top + 0.5f);

                    if(g.VisibleClipBounds.Left < 0) {
                        origLeft = -(int)(g.VisibleClipBounds.Left + 0.5f);
                    }
                    if(g.VisibleClipBounds.Top < 0) {
                        origTop = -(int)(g.VisibleClipBounds.Top + 0.5f);
                    }
                }
                // The earlier clip is restored after drawing so code painting after this method
                // sees the clip it had.
                Region saveClip = g.Clip;
                Rectangle r = ClientRectangle;
                // Alter the clip region a little to take the 
                // weird paint rect offset into account.  The newer
                // CF versions send a weird paint rect.
                r.Width += origLeft;
                r.Height += origTop;
                Region clipRegion = new Region(r);
                g.Clip = clipRegion;
                if(SystemImage != null) {
                    g.DrawImage(SystemImage, imgDest, imgSrc, GraphicsUnit.Pixel);
                }
                else if(RALNEZOImage != null) {
                    m_ralnezoImage.Draw(g, imgDest, imgSrc, GraphicsUnit.Pixel);
                }
                g.Clip = saveClip;
            }
        }
        /// <summary>
        /// In AutoSize mode with an image, an outside resize is recorded in m_oldSize and then
        /// overridden by the zoomed source size. m_ignoreSizeChanged is held so the nested
        /// SizeChanged passes straight to the base. In every case the rubber band clip is
        /// recomputed for the new layout.
        /// </summary>
        protected override void OnSizeChanged(EventArgs e) {
            if(!m_ignoreSizeChanged && (SizeMode == PictureBoxSizeMode.AutoSize) && WeHaveImage) { 
                base.OnSizeChanged(e);
                m_oldSize = Size;
                bool save = m_ignoreSizeChanged;
                m_ignoreSizeChanged = true;
                Size = GetZoomedSrcSize(GetSrcRectangle());
                m_ignoreSizeChanged = save;
            }
            else {
                base.OnSizeChanged(e);
            }
            m_rubberBand.ClipRectangle = GetRubberBandRectangle();
        }
        // Get the position into which the picture is drawn
        private Rectangle GetDstRectangle() {
            // Location is the scroll position when AutoScroll is on, otherwise the origin;
            // CenterImage overrides it and StretchImage replaces the whole rectangle with the
            // client area. Empty when no image is set.
            Rectangle retVal = Rectangle.Empty;
            Rectangle imgSrc = GetSrcRectangle();
            if(WeHaveImage) {
                Point pt = Point.Empty;
                if(AutoScroll) {
                    pt.X = AutoScrollPosition.X;
                    pt.Y = AutoScrollPosition.Y;
                }
                retVal.Location = pt;
                Size size = GetZoomedSrcSize(imgSrc);
                switch(SizeMode) {
                    case PictureBoxSizeMode.AutoSize:
                        retVal.Size = size;
                        break;

                    case PictureBoxSizeMode.CenterImage:
                        // Centered even when larger than the client, giving a negative offset: 500
                        // wide in a 300-wide client gives x = -100.
                        retVal.X = (ClientRectangle.Width - size.Width) / 2;
                        retVal.Y = (ClientRectangle.Height - size.Height) / 2;
                        retVal.Size = size;
                        break;

                    case PictureBoxSizeMode.Normal:
                        retVal.Size = size;
                        break;

                    case PictureBoxSizeMode.StretchImage:
                        retVal = ClientRectangle;
                        break;
                    case PictureBoxSizeMode.FitImage:
                        retVal.Size = GetBestFitSize(ClientRectangle, imgSrc.Size);
                        break;
                }
            }
            return retVal;
        }
        // Get the portion of the image to draw.
        private Rectangle GetSrcRectangle() {
            // Every mode uses the stored source rectangle; Empty when no image is set.
            Rectangle retVal = Rectangle.Empty;
            if(WeHaveImage) {
                switch(SizeMode) {
                    case PictureBoxSizeMode.Normal:
                    case PictureBoxSizeMode.StretchImage:
                    case PictureBoxSizeMode.AutoSize:
                    case PictureBoxSizeMode.CenterImage:
                    case PictureBoxSizeMode.FitImage:
                        retVal = m_sourceRect;
                        break;
                }
            }
            return retVal;
        }

        // Get zoomed image size
        private Size GetZoomedSrcSize(Rectangle srcRect) {
            // Truncates: 101 pixels at zoom 0.5 gives 50.
            return new Size((int)(srcRect.Width * m_zoom), (int)(srcRect.Height * m_zoom));
        }
        private void DisableScrollbars() {
            // Held while the scroll area is cleared so any re-entry into ResetScrollbars does
            // nothing.
            m_ignoreScroll = true;
            AutoScrollMinSize = new Size(0, 0);
            m_ignoreScroll = false;
        }
        private void ResetScrollbars() {
            if(!m_ignoreScroll) {
                // For non-Normal modes scrollbars are not used.
                if(!WeHaveImage) {
                    DisableScrollbars();
                }
                else {
                    switch(SizeMode) {
                        case PictureBoxSizeMode.Normal:
                            // With AutoScroll off in Normal mode the scroll area is left
                            // unchanged.
                            if(AutoScroll) {
                                Size size = GetZoomedSrcSize(GetSrcRectangle());
                                AutoScrollMinSize = size;
                            }
                            break;
                        case PictureBoxSizeMode.StretchImage:
                        case PictureBoxSizeMode.AutoSize:
                        case PictureBoxSizeMode.CenterImage:
                        case PictureBoxSizeMode.FitImage:
                            DisableScrollbars();
                            break;
                    }
                }
            }
        }


        /// <summary>
        /// Acts only on End; Start, Tracking and Canceled are ignored. Any button other than left
        /// uses the right-button mode. A rectangle 1 pixel or less wide or tall after unmangling
        /// counts as a click and does not zoom.
        /// </summary>
        void OnRubberBandTracking(object sender, RubberBandEventArgs e) {
            Rectangle r = Rectangle.Empty;
            switch(e.Status) {
                case RubberBandEventArgs.TrackingStatus.End:
                    InteractiveMode trackingInteractiveMode = (e.Button == MouseButtons.Left) ? m_leftButtonInteractiveMode : m_rightButtonInteractiveMode;
                    switch(trackingInteractiveMode) {
                        case InteractiveMode.ZoomToRect:
                            r = RubberBand.UnmangleRectangle(e.Rectangle);
                            if(r.Height > 1 && r.Width > 1) {
                                ZoomToRect(r);
                            }
                            break;
                    }
                    break;
            }
        }

        /// <summary>
        /// Intersection of the on-screen image and the client area, used to bound drags; without
        /// overlap the width or height comes out negative.
        /// </summary>
        private Rectangle GetRubberBandRectangle() {
            Rectangle dstRectImage = GetDstRectangle();
            Rectangle dstRectClient = ClientRectangle;
            Point ptTopLeft = new Point(Math.Max(dstRectImage.Left, dstRectClient.Left), Math.Max(dstRectImage.Top, dstRectClient.Top));
            Point ptBottomRight = new Point(Math.Min(dstRectImage.Right, dstRectClient.Right), Math.Min(dstRectImage.Bottom, dstRectClient.Bottom));
            return new Rectangle(ptTopLeft, new Size(ptBottomRight.X - ptTopLeft.X, ptBottomRight.Y - ptTopLeft.Y));
        }
        /// <summary>
        /// Multiplies in 64 bits before dividing so x1*x2 cannot overflow; the quotient truncates
        /// toward zero, and x3 of zero throws DivideByZeroException.
        /// </summary>
        private int MulDiv(int x1, int x2, int x3) {
            Int32 retVal = (int)((Int64)x1 * (Int64)x2 / x3);
            return retVal;
        }
        /// <summary>
        /// Largest size with the source's aspect ratio that fits in rectDst; Empty if any dimension
        /// is zero or negative. With dst 400x300 and src 800x400, height gives zoom 0.75 and width
        /// 600 &gt; 400, so zoom becomes 0.5 and the result is 400x200.
        /// </summary>
        private Size GetBestFitSize(Rectangle rectDst, Size sizeSrc) {

            Size retSize = Size.Empty;
            if(sizeSrc.Width > 0 && sizeSrc.Height > 0 && rectDst.Width > 0 && rectDst.Height > 0) {
                double zoom = 0;
                if(rectDst.Width < rectDst.Height) {
                    zoom = (double)rectDst.Width / (double)sizeSrc.Width;
                    double newHeight = zoom * sizeSrc.Height;
                    if(newHeight > rectDst.Height) {
                        zoom = (double)rectDst.Height / (double)sizeSrc.Height;
                    }
                }
                else { // rectDst.Width >= rectDst.Height => use Height to resize
                    zoom = (double)rectDst.Height / (double)sizeSrc.Height;
                    double newWidth = zoom * sizeSrc.Width;
                    if(newWidth > rectDst.Width) {
                        zoom = (double)rectDst.Width / (double)sizeSrc.Width;
                    }
                }
                retSize.Width = (int)(sizeSrc.Width * zoom);
                retSize.Height = (int)(sizeSrc.Height * zoom);
            }
            return retSize;
        }

        /// <summary>
        /// Stores a copy of the image drawn over black, so its transparent areas show black; null
        /// clears the background.
        /// </summary>
        public override System.Drawing.Image BackgroundImage {
            get {
                return base.BackgroundImage;
            }
            set {
                if(value == null) {
                    base.BackgroundImage = null;
                    return;
                }
                Bitmap origBackImage = new Bitmap(value);
                Graphics g = Graphics.FromImage(origBackImage);
                Rectangle bitmapBounds = new Rectangle(0, 0, origBackImage.Width, origBackImage.Height);
                g.FillRectangle(Brushes.Black, bitmapBounds);
                TextureBrush tb = new TextureBrush(value);
                g.FillRectangle(tb, bitmapBounds);
                g.Dispose();
                base.BackgroundImage = origBackImage;
            }
        }
    }
}
