// Stand-in for the Windows Media Player control's interop (AxWMPLib), with only the members
// Pandora's Video form calls. It is a plain Control, not AxHost (Mono's AxHost cannot make a
// window); ffmpeg does the media work through Stubs.MediaFile and Stubs.Playback.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace AxWMPLib
{
    public class _WMPOCXEvents_MouseDownEvent
    {
        /// <summary>
        /// Only the click point is kept; the real Windows Media Player event also carries nButton
        /// and nShiftState, which this stub leaves out.
        /// </summary>
        public int fX, fY;
        public _WMPOCXEvents_MouseDownEvent(int fX, int fY) { this.fX = fX; this.fY = fY; }
    }

    public class _WMPOCXEvents_MouseMoveEvent
    {
        public int fX, fY;
        public _WMPOCXEvents_MouseMoveEvent(int fX, int fY) { this.fX = fX; this.fY = fY; }
    }

    /// <summary>newState: 1 stopped, 2 paused, 3 playing, 8 media ended, 9 transitioning.</summary>
    public class _WMPOCXEvents_PlayStateChangeEvent
    {
        public int newState;
        public _WMPOCXEvents_PlayStateChangeEvent(int newState) { this.newState = newState; }
    }

    public delegate void _WMPOCXEvents_MouseDownEventHandler(object sender, _WMPOCXEvents_MouseDownEvent e);
    public delegate void _WMPOCXEvents_MouseMoveEventHandler(object sender, _WMPOCXEvents_MouseMoveEvent e);
    public delegate void _WMPOCXEvents_PlayStateChangeEventHandler(object sender, _WMPOCXEvents_PlayStateChangeEvent e);

    /// <summary>The opened file.</summary>
    public class WMPMedia
    {
        readonly Stubs.MediaFile media;
        internal WMPMedia(Stubs.MediaFile media) { this.media = media; }
        /// <summary>Length in seconds.</summary>
        public double duration { get { return media.Seconds; } }
    }

    /// <summary>The player's transport controls.</summary>
    public class WMPControls
    {
        readonly AxWindowsMediaPlayer player;
        internal WMPControls(AxWindowsMediaPlayer player) { this.player = player; }

        public void play()
        {
            if (player.Play == null) return;
            player.Play.Play();
            player.SetState(3);
        }

        public void pause()
        {
            if (player.Play == null) return;
            player.Play.Pause();
            player.SetState(2);
        }

        public void stop()
        {
            if (player.Play == null) return;
            player.Play.Pause();
            player.Play.Position = 0;
            player.SetState(1);
        }

        /// <summary>Seconds from the start, kept within the file's duration.</summary>
        public double currentPosition
        {
            get { return player.Play == null ? 0 : player.Play.Position; }
            set { if (player.Play != null) player.Play.Position = value; }
        }

        /// <summary>The position as "mm:ss".</summary>
        public string currentPositionString
        {
            get
            {
                int s = (int)Math.Floor(currentPosition);
                return (s / 60).ToString("00") + ":" + (s % 60).ToString("00");
            }
        }
    }

    /// <summary>The player control: shows the file's frame at the current position, fitted to the control.</summary>
    public class AxWindowsMediaPlayer : Control, ISupportInitialize
    {
        readonly Timer ticker = new Timer { Interval = 40 };
        readonly WMPControls controls;
        internal Stubs.Playback Play;
        WMPMedia current;
        string url;
        int state;

        public event _WMPOCXEvents_MouseDownEventHandler MouseDownEvent;
        public event _WMPOCXEvents_MouseMoveEventHandler MouseMoveEvent;
        public event _WMPOCXEvents_PlayStateChangeEventHandler PlayStateChange;

        public AxWindowsMediaPlayer()
        {
            DoubleBuffered = true;
            BackColor = Color.Black;
            controls = new WMPControls(this);
            ticker.Tick += Tick;
        }

        /// <summary>
        /// Both do nothing in this stub, whereas AxHost uses EndInit to finish setting up the
        /// ActiveX control.
        /// </summary>
        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>
        /// The stub only stores this value and never reads it, while AxHost uses OcxState to
        /// restore the control's saved properties.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        /// <summary>
        /// Has no effect here because this stub shows no context menu; the real player shows its
        /// right-click menu when this is true.
        /// </summary>
        public bool enableContextMenu { get; set; }

        public WMPControls Ctlcontrols { get { return controls; } }

        public WMPMedia currentMedia { get { return current; } }

        /// <summary>
        /// Setting it opens the file and starts playing. A file that holds no video leaves the
        /// player with no media and raises nothing; the controls then do nothing.
        /// </summary>
        public string URL
        {
            get { return url; }
            set
            {
                Stubs.MediaFile media = Stubs.MediaFile.Open(value);
                if (Play != null) Play.Pause();
                url = value;
                ticker.Stop();
                current = null;
                Play = null;
                Invalidate();
                if (media == null) return;
                current = new WMPMedia(media);
                Play = new Stubs.Playback(media, this);
                SetState(9);
                controls.play();
            }
        }

        internal void SetState(int newState)
        {
            state = newState;
            if (state == 3) ticker.Start();
            Invalidate();
            if (PlayStateChange != null) PlayStateChange(this, new _WMPOCXEvents_PlayStateChangeEvent(newState));
        }

        void Tick(object sender, EventArgs e)
        {
            Invalidate();
            if (state == 3 && !Play.Playing)
            {
                ticker.Stop();
                SetState(8);
                SetState(1);
            }
        }

        Rectangle FrameArea()
        {
            Stubs.MediaFile m = Play.Media;
            double k = Math.Min(ClientSize.Width / (double)m.Width, ClientSize.Height / (double)m.Height);
            int w = (int)(m.Width * k), h = (int)(m.Height * k);
            return new Rectangle((ClientSize.Width - w) / 2, (ClientSize.Height - h) / 2, w, h);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (Play == null) return;
            Bitmap frame = Play.Frame(false);
            if (frame != null) e.Graphics.DrawImage(frame, FrameArea());
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (MouseDownEvent != null) MouseDownEvent(this, new _WMPOCXEvents_MouseDownEvent(e.X, e.Y));
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (MouseMoveEvent != null) MouseMoveEvent(this, new _WMPOCXEvents_MouseMoveEvent(e.X, e.Y));
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) ticker.Dispose();
            base.Dispose(disposing);
        }
    }
}
