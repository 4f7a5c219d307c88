using System;
using System.Drawing;
using System.Windows.Forms;

namespace RALNEZO.Windows.Forms {
    public partial class RubberBand {
        /// <summary>
        /// Starts a drag when the band and the pressed button are enabled and the press falls
        /// inside the clip rectangle. The tracking rectangle is kept in screen coordinates, with
        /// the press point as its fixed corner and an empty size.
        /// </summary>
        void OnMouseDown(object sender, MouseEventArgs e) {
            if(!Enabled || m_tracking) {
                return;
            }
            if(e.Button != MouseButtons.Left && e.Button != MouseButtons.Middle && e.Button != MouseButtons.Right) {
                return;
            }
            if(!m_buttonOptions[MouseButtonToIndex(e.Button)].Enabled || !m_clipRectangle.Contains(e.X, e.Y)) {
                return;
            }
            Point p = m_owner.PointToScreen(new Point(e.X, e.Y));
            m_trackingButton = e.Button;
            m_trackingRect = new Rectangle(p, Size.Empty);
            m_tracking = true;
            Draw();
            if(OnTracking != null) {
                Rectangle tempRect = m_owner.RectangleToClient(m_trackingRect);
                RubberBandEventArgs args = new RubberBandEventArgs(RubberBandEventArgs.TrackingStatus.Start, m_trackingButton, tempRect);
                OnTracking(this, args);
            }
        }
    }
}
