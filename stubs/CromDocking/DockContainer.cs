// Stand-in for the Crom docking library (Crom.Controls.Docking), which is not served. A DockContainer
// is a plain panel that hosts forms as child windows: Add places a form inside it, DockForm docks it to
// a side, SetAutoHide folds it to its caption strip until the mouse is over it. Only the members
// 027_Inscripciones uses.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Crom.Controls.Docking
{
    [Flags]
    public enum zAllowedDock { None = 0, Left = 1, Right = 2, Top = 4, Bottom = 8, Fill = 16, All = 31 }

    public enum zDockMode { Outer, Inner }

    public class DockableFormInfo
    {
        internal DockableFormInfo(Form form, zAllowedDock allowedDock, Guid identifier)
        {
            DockableForm = form;
            AllowedDock = allowedDock;
            Id = identifier;
        }

        public Form DockableForm { get; }
        public zAllowedDock AllowedDock { get; }
        public Guid Id { get; }
        public bool IsAutoHide { get; internal set; }
        internal int FullHeight { get; set; }
        internal bool Watched { get; set; }
    }

    public class FormEventArgs : EventArgs
    {
        public FormEventArgs(Form form, Guid identifier) { Form = form; Identifier = identifier; }
        public Form Form { get; }
        public Guid Identifier { get; }
    }

    public class DockableFormClosingEventArgs : FormEventArgs
    {
        public DockableFormClosingEventArgs(Form form, Guid identifier) : base(form, identifier) { }
        public bool Cancel { get; set; }
    }

    /// <summary>Saves and restores the layout of a container; the stand-in keeps none.</summary>
    public class DockStateSerializer
    {
        public DockStateSerializer(DockContainer container) { Container = container; }
        public DockContainer Container { get; }
    }

    public class DockContainer : Panel
    {
        public event EventHandler<DockableFormClosingEventArgs> FormClosing;
        public event EventHandler<FormEventArgs> FormClosed;

        /// <summary>Hosts the form inside the container, shown where its bounds say.</summary>
        public DockableFormInfo Add(Form form, zAllowedDock allowedDock, Guid formIdentifier)
        {
            var info = new DockableFormInfo(form, allowedDock, formIdentifier);
            form.TopLevel = false;
            form.FormClosing += (s, e) =>
            {
                var args = new DockableFormClosingEventArgs(form, formIdentifier);
                FormClosing?.Invoke(this, args);
                e.Cancel = args.Cancel;
            };
            form.FormClosed += (s, e) => FormClosed?.Invoke(this, new FormEventArgs(form, formIdentifier));
            Controls.Add(form);
            form.Show();
            form.BringToFront();
            return info;
        }

        public void DockForm(DockableFormInfo info, DockStyle dock, zDockMode mode)
        {
            info.DockableForm.Dock = dock;
            info.DockableForm.BringToFront();
        }

        /// <summary>Folds the form to its caption strip; it unfolds while the mouse is over it.</summary>
        public void SetAutoHide(DockableFormInfo info, bool autoHide)
        {
            Form form = info.DockableForm;
            if (autoHide == info.IsAutoHide) return;
            if (!info.Watched)
            {
                info.Watched = true;
                form.MouseEnter += (s, e) => { if (info.IsAutoHide) form.Height = info.FullHeight; };
                form.MouseLeave += (s, e) => { if (info.IsAutoHide) Fold(info); };
            }
            info.IsAutoHide = autoHide;
            if (autoHide)
            {
                info.FullHeight = form.Height;
                Fold(info);
            }
            else
                form.Height = info.FullHeight;
        }

        private static void Fold(DockableFormInfo info)
        {
            Form form = info.DockableForm;
            if (!form.ClientRectangle.Contains(form.PointToClient(Cursor.Position)))
                form.Height = SystemInformation.CaptionHeight + 2 * SystemInformation.FrameBorderSize.Height;
        }
    }
}
