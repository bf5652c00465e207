// Stand-in for AxThreed.AxSSPanel, the ActiveX wrapper of the Threed 3D panel (SSPanel):
// a managed sunken Panel that shows its Caption centred. No COM: OcxState and
// ContainingControl are accepted and ignored.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace AxThreed
{
    public class AxSSPanel : Panel, ISupportInitialize
    {
        private string caption = "";

        public AxSSPanel()
        {
            BorderStyle = BorderStyle.Fixed3D;
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true);
        }

        public string Caption
        {
            get { return caption; }
            set
            {
                caption = value ?? "";
                Invalidate();
                Update(); // the callers set it inside long loops without pumping messages
            }
        }

        public AxHost.State OcxState { get; set; }

        public ContainerControl ContainingControl { get; set; }

        public void BeginInit() { }

        public void EndInit() { }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            TextRenderer.DrawText(e.Graphics, caption, Font, ClientRectangle, ForeColor,
                TextFormatFlags.HorizontalCenter | TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
        }
    }
}
