/*
 * Tracks a mouse drag over an owner control, drawing an inverted frame on screen while the drag
 * lasts and reporting the rectangle through OnTracking. Setting Owner hooks the owner's mouse and
 * focus events. On each move the pointer is converted to screen coordinates and clamped to
 * ClipRectangle, then the old frame is erased by redrawing it and the new one is drawn. Mouse up,
 * loss of focus or Cancel erases the frame and raises End or Canceled, with the rectangle
 * converted back to client coordinates.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace RALNEZO.Windows.Forms {
    /// <summary>
    /// Held by value, so changes must be written back through the RubberBand indexer.
    /// </summary>
    public struct RubberBandButtonOptions {
        public bool Enabled;
        public FrameStyle FrameStyle;
    }
    /// <summary>
    /// Rectangle is in owner client coordinates and may have negative width or height after an up
    /// or left drag; UnmangleRectangle normalizes it.
    /// </summary>
    public class RubberBandEventArgs : EventArgs {
        public enum TrackingStatus {
            None,
            Start,
            Tracking,
            End,
            Canceled
        }
        private MouseButtons m_button = MouseButtons.None;
        private Rectangle m_rect = Rectangle.Empty;
        private TrackingStatus m_status = TrackingStatus.None;

        public RubberBandEventArgs() {
        }
        public RubberBandEventArgs(TrackingStatus status, MouseButtons button, Rectangle rect) {
            m_status = status;
            m_button = button;
            m_rect = rect;
        }

        public TrackingStatus Status {
            get {
                return m_status;
            }
        }
        public MouseButtons Button {
            get {
                return m_button;
            }
        }

        public Rectangle Rectangle {
            get {
                return m_rect;
            }
        }
    }

    public partial class RubberBand {
        public delegate void Tracking(object sender, RubberBandEventArgs e);
        public event Tracking OnTracking;

        private bool m_enabled = true;
        /// <summary>
        /// Indexed by MouseButtonToIndex: 0 left, 1 middle, 2 right.
        /// </summary>
        private RubberBandButtonOptions[] m_buttonOptions = new RubberBandButtonOptions[3];
        /// <summary>
        /// Screen coordinates; width and height are signed offsets from the starting corner.
        /// </summary>
        private Rectangle m_trackingRect = Rectangle.Empty;
        private Rectangle m_clipRectangle = Rectangle.Empty;
        private Control m_owner = null;

        private bool m_tracking = false;
        private MouseButtons m_trackingButton = MouseButtons.None;
        private bool m_ownerDraw = false;
        /// <summary>
        /// Set by OnMouseUp so the Cancel it calls does not raise Canceled before End.
        /// </summary>
        private bool m_ignoreEvent = false;
        /// <summary>
        /// All buttons start disabled with a dashed frame.
        /// </summary>
        public RubberBand() {
            for(int i = 0; i < m_buttonOptions.Length; ++i) {
                m_buttonOptions[i].Enabled = false;
                m_buttonOptions[i].FrameStyle = FrameStyle.Dashed;
            }
        }
        /// <summary>
        /// Any assignment, even of the same value, cancels a drag in progress.
        /// </summary>
        public bool Enabled {
            get {
                return m_enabled;
            }
            set {
                m_enabled = value;
                Cancel();
            }
        }

        /// <summary>
        /// Throws InvalidOperationException for any button other than left, middle or right.
        /// </summary>
        public RubberBandButtonOptions this[MouseButtons button] {
            get {
                return m_buttonOptions[MouseButtonToIndex(button)];
            }
            set {
                m_buttonOptions[MouseButtonToIndex(button)] = value;
            }
        }

        /// <summary>
        /// In owner client coordinates; converted to screen coordinates on each clamp.
        /// </summary>
        public Rectangle ClipRectangle {
            get {
                return m_clipRectangle;
            }
            set {
                m_clipRectangle = value;
            }
        }
        public Control Owner {
            get {
                return m_owner;
            }
            // Must be set before tracking, since coordinate conversions use it; a null value
            // throws when hooking events.
            set {
                m_owner = value;
                m_owner.MouseDown += new System.Windows.Forms.MouseEventHandler(this.OnMouseDown);
                m_owner.MouseMove += new System.Windows.Forms.MouseEventHandler(this.OnMouseMove);
                m_owner.MouseUp += new System.Windows.Forms.MouseEventHandler(this.OnMouseUp);
                m_owner.LostFocus += new System.EventHandler(this.OnLostFocus);
            }
        }

        /// <summary>
        /// When true, no frame is drawn on screen, leaving drawing to OnTracking handlers.
        /// </summary>
        public bool OwnerDraw {
            get {
                return m_ownerDraw;
            }
            set {
                m_ownerDraw = value;
            }
        }

        /// <summary>
        /// Does nothing when no drag is active. Otherwise it draws once more to erase the frame,
        /// clears the tracking state, and raises Canceled unless m_ignoreEvent is set. The
        /// rectangle and button are saved first so the event still carries them.
        /// </summary>
        public void Cancel() {
            if(m_tracking) {
                Draw();
                m_tracking = false;
                Rectangle tempRect = m_trackingRect;
                MouseButtons tempButton = m_trackingButton;
                m_trackingButton = MouseButtons.None;
                m_trackingRect = Rectangle.Empty;
                if(OnTracking != null && !m_ignoreEvent) {
                    tempRect = m_owner.RectangleToClient(tempRect);
                    RubberBandEventArgs e = new RubberBandEventArgs(RubberBandEventArgs.TrackingStatus.Canceled, tempButton, tempRect);
                    OnTracking(this, e);
                }
            }
        }

        /// <summary>
        /// Example: x 50 with width -20 gives x 30 with width 20, then width 19 after the trim.
        /// </summary>
        public static Rectangle UnmangleRectangle(Rectangle rect) {
            Rectangle r = rect;
            if(r.Width < 0) {
                r.X = r.Left + r.Width;
                r.Width *= -1;
            }
            if(r.Height < 0) {
                r.Y = r.Top + r.Height;
                r.Height *= -1;
            }
            // The GDI+ drawing functions don't draw the rightmost column 
            // and bottommost row of the rectangle.
            r.Width -= 1;
            r.Height -= 1;
            return r;
        }
        /// <summary>
        /// DrawReversibleFrame inverts screen pixels, so drawing the same rectangle twice restores
        /// them; this is how the old frame is erased.
        /// </summary>
        private void Draw() {
            if(!OwnerDraw) {
                ControlPaint.DrawReversibleFrame(m_trackingRect, Color.Transparent, m_buttonOptions[MouseButtonToIndex(m_trackingButton)].FrameStyle);
            }
        }

        private int MouseButtonToIndex(MouseButtons button) {
            int idx;
            switch(button) {
                case MouseButtons.Left:
                    idx = 0;
                    break;
                case MouseButtons.Middle:
                    idx = 1;
                    break;
                case MouseButtons.Right:
                    idx = 2;
                    break;
                default:
                    throw(new InvalidOperationException());
            }
            return idx;
        }
        /// <summary>
        /// Clamps to the clip edges, Right and Bottom included: with clip left 100 and right 300, x
        /// 350 becomes 300.
        /// </summary>
        private Point FitPointIntoClipRectangle(Point point) {
            Point p = point;
            Rectangle r = m_clipRectangle;
            // Convert the m_clipRectangle to Screen coordinates.
            r = m_owner.RectangleToScreen(r);
            p.X = Math.Max(r.Left, Math.Min(r.Right, p.X));
            p.Y = Math.Max(r.Top, Math.Min(r.Bottom, p.Y));
            return p;
        }
        void OnMouseMove(object sender, MouseEventArgs e) {
            if(Enabled && m_tracking) {
                Point p = new Point(e.X, e.Y);
                p = m_owner.PointToScreen(p);
                p = FitPointIntoClipRectangle(p);
                // The start corner stays fixed: the old frame is erased, the size is updated from
                // the clamped point, Tracking is raised, then the new frame is drawn.
                Draw();
                m_trackingRect.Width = p.X - m_trackingRect.Left;
                m_trackingRect.Height = p.Y - m_trackingRect.Top;
                if(OnTracking != null) {
                    Rectangle tempRect = m_owner.RectangleToClient(m_trackingRect);
                    RubberBandEventArgs args = new RubberBandEventArgs(RubberBandEventArgs.TrackingStatus.Tracking, m_trackingButton, tempRect);
                    OnTracking(this, args);
                }
                Draw();
            }
        }
        void OnMouseUp(object sender, MouseEventArgs e) {
            if(Enabled && m_tracking) {
                Rectangle tempRect = m_trackingRect;
                MouseButtons tempButton = m_trackingButton;
                // Rectangle and button were copied before Cancel clears them; suppressing Cancel's
                // event means listeners get only End.
                m_ignoreEvent = true;
                Cancel();
                m_ignoreEvent = false;
                if(OnTracking != null) {
                    tempRect = m_owner.RectangleToClient(tempRect);
                    RubberBandEventArgs args = new RubberBandEventArgs(RubberBandEventArgs.TrackingStatus.End, tempButton, tempRect);
                    OnTracking(this, args);
                }
            }
        }
        /// <summary>
        /// Losing focus abandons a drag and raises Canceled.
        /// </summary>
        void OnLostFocus(object sender, EventArgs e) {
            Cancel();
        }
    }
}
