// Stand-in for Apple's QuickTime control and its interop types (AxQTOControlLib, QTOLibrary,
// QTOControlLib), with only the members Pandora's Video2, VideoTracking and Form1 call. It is a
// plain Control, not AxHost (Mono's AxHost cannot make a window). The media work goes to ffmpeg
// through Stubs.MediaFile; the shown frame is the file's frame at the movie's time.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using QTOLibrary;

namespace QTOControlLib
{
    /// <summary>The status the control reports in StatusUpdate.</summary>
    public enum QTStatusCodesEnum
    {
        qtStatusMovieLoadStateComplete = 1,
        qtStatusSizeChanged = 2
    }
}

namespace AxQTOControlLib
{
    public class _IQTControlEvents_StatusUpdateEvent
    {
        public int statusCode;
        public _IQTControlEvents_StatusUpdateEvent(int statusCode) { this.statusCode = statusCode; }
    }

    public class _IQTControlEvents_MouseMoveEvent
    {
        public int x, y;
        public _IQTControlEvents_MouseMoveEvent(int x, int y) { this.x = x; this.y = y; }
    }

    public class _IQTControlEvents_MouseUpEvent
    {
        public int x, y;
        public _IQTControlEvents_MouseUpEvent(int x, int y) { this.x = x; this.y = y; }
    }

    public delegate void _IQTControlEvents_StatusUpdateEventHandler(object sender, _IQTControlEvents_StatusUpdateEvent e);
    public delegate void _IQTControlEvents_MouseMoveEventHandler(object sender, _IQTControlEvents_MouseMoveEvent e);
    public delegate void _IQTControlEvents_MouseUpEventHandler(object sender, _IQTControlEvents_MouseUpEvent e);

    /// <summary>The QuickTime control: shows its movie's frame at the movie's time.</summary>
    public class AxQTControl : Control, ISupportInitialize
    {
        readonly Timer ticker = new Timer { Interval = 40 };
        readonly QTQuickTime quickTime = new QTQuickTime();
        QTMovie movie;
        string fileName;

        public event _IQTControlEvents_StatusUpdateEventHandler StatusUpdate;
        public event _IQTControlEvents_MouseMoveEventHandler MouseMoveEvent;
        public event _IQTControlEvents_MouseUpEventHandler MouseUpEvent;

        public AxQTControl()
        {
            DoubleBuffered = true;
            BackColor = Color.Black;
            ticker.Tick += (s, e) => { if (movie == null || !movie.IsPlaying) ticker.Stop(); Invalidate(); };
        }

        public void BeginInit() { }
        public void EndInit() { }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public bool MovieControllerVisible { get; set; }

        public QTMovie Movie { get { return movie; } }

        public QTQuickTime QuickTime { get { return quickTime; } }

        /// <summary>Setting it opens the movie, then raises StatusUpdate once it is ready.</summary>
        public string FileName
        {
            get { return fileName; }
            set
            {
                QTMovie m = QTMovie.FromFile(value, this);
                if (m == null) throw new ArgumentException("QuickTime cannot open " + value);
                fileName = value;
                movie = m;
                m.Fit();
                if (StatusUpdate != null)
                    StatusUpdate(this, new _IQTControlEvents_StatusUpdateEvent((int)QTOControlLib.QTStatusCodesEnum.qtStatusMovieLoadStateComplete));
            }
        }

        /// <summary>Replaces the movie with an empty one, to be filled by Paste.</summary>
        public void CreateNewMovie()
        {
            fileName = null;
            movie = new QTMovie(null, this);
            Invalidate();
        }

        internal void Started() { ticker.Start(); }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (MouseMoveEvent != null) MouseMoveEvent(this, new _IQTControlEvents_MouseMoveEvent(e.X, e.Y));
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (MouseUpEvent != null) MouseUpEvent(this, new _IQTControlEvents_MouseUpEvent(e.X, e.Y));
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (movie != null) movie.Draw(e.Graphics);
        }

        /// <summary>A size change of a loaded movie is reported through StatusUpdate too, with its own code.</summary>
        protected override void OnSizeChanged(EventArgs e)
        {
            base.OnSizeChanged(e);
            if (movie != null && StatusUpdate != null)
                StatusUpdate(this, new _IQTControlEvents_StatusUpdateEvent((int)QTOControlLib.QTStatusCodesEnum.qtStatusSizeChanged));
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) ticker.Dispose();
            base.Dispose(disposing);
        }
    }
}

namespace QTOLibrary
{
    public enum QTTransferModesEnum
    {
        qtTransferModePreWhiteAlpha = 1
    }

    /// <summary>A track: the file's video, or a still laid over it by AddScaled.</summary>
    public class QTTrack
    {
        internal Bitmap Image;
        internal int SelectionStart, SelectionLength;
        public QTTransferModesEnum TransferMode { get; set; }
        public bool HighQualityMode { get; set; }
    }

    public class QTTracks
    {
        internal readonly List<QTTrack> List = new List<QTTrack>();
        public int Count { get { return List.Count; } }

        /// <summary>1-based, as QuickTime counts tracks.</summary>
        [System.Runtime.CompilerServices.IndexerName("Item")]
        public QTTrack this[int index] { get { return List[index - 1]; } }

        public void Remove(int index) { List.RemoveAt(index - 1); }
    }

    /// <summary>
    /// A movie: a file read through ffmpeg, or (after CreateNewMovie) frames pasted one by one.
    /// Times are in the file's own units (TimeScale per second).
    /// </summary>
    public class QTMovie
    {
        readonly Stubs.Playback play;
        readonly Control owner;
        readonly List<Bitmap> pasted = new List<Bitmap>();
        readonly QTTracks tracks = new QTTracks();
        int pastedTime, selStart, selLength, width, height;

        internal QTMovie(Stubs.Playback play, Control owner)
        {
            this.play = play;
            this.owner = owner;
            if (play != null)
            {
                width = play.Media.Width;
                height = play.Media.Height;
                tracks.List.Add(new QTTrack());
            }
        }

        internal static QTMovie FromFile(string path, Control owner)
        {
            Stubs.MediaFile media = Stubs.MediaFile.Open(path);
            return media == null ? null : new QTMovie(new Stubs.Playback(media, owner), owner);
        }

        internal bool IsPlaying { get { return play != null && play.Playing; } }

        public int TimeScale { get { return play != null ? play.Media.TimeScale : 600; } }

        public float StaticFrameRate { get { return play != null ? (float)play.Media.FrameRate : 30; } }

        double UnitsPerFrame { get { return TimeScale / (double)StaticFrameRate; } }

        public int Duration
        {
            get { return play != null ? play.Media.DurationUnits : (int)Math.Round(pasted.Count * UnitsPerFrame); }
        }

        public int Time
        {
            get
            {
                if (play == null) return pastedTime;
                return Math.Min(Duration, (int)Math.Round(play.Position * TimeScale));
            }
            set
            {
                value = Math.Max(0, Math.Min(value, Duration));
                if (play == null) { pastedTime = value; owner.Invalidate(); }
                else play.Position = value / (double)TimeScale;
            }
        }

        /// <summary>The shown size; setting it scales the shown frame, and the control takes that size.</summary>
        public int Width { get { return width; } set { width = value; Fit(); } }
        public int Height { get { return height; } set { height = value; Fit(); } }

        /// <summary>Sizes the control to the shown movie, as QuickTime's control does with no controller bar.</summary>
        internal void Fit()
        {
            owner.Size = new Size(width, height);
            owner.Invalidate();
        }

        public QTTracks Tracks { get { return tracks; } }

        public void Play()
        {
            if (play == null) return;
            play.Play();
            ((AxQTOControlLib.AxQTControl)owner).Started();
        }

        public void Pause() { if (play != null) play.Pause(); }

        /// <summary>Stops playing and goes back to the start.</summary>
        public void Stop()
        {
            Pause();
            Time = 0;
        }

        /// <summary>Moves n frames forward (or back when negative), within the movie.</summary>
        public void Step(float n)
        {
            int frame = (int)Math.Round(Time / UnitsPerFrame) + (int)Math.Round(n);
            Time = (int)Math.Round(frame * UnitsPerFrame);
        }

        /// <summary>The frame at Time, unscaled, with the overlay tracks drawn on it.</summary>
        Bitmap CurrentFrame(bool wait)
        {
            if (play != null) return play.Frame(wait);
            if (pasted.Count == 0) return null;
            int k = Math.Min(pasted.Count - 1, (int)Math.Floor(pastedTime / UnitsPerFrame + 1e-6));
            return pasted[k];
        }

        internal void Draw(Graphics g)
        {
            Bitmap frame = CurrentFrame(false);
            if (frame == null) return;
            var area = new Rectangle(0, 0, width, height);
            g.DrawImage(frame, area);
            int t = Time;
            foreach (QTTrack track in tracks.List)
                if (track.Image != null && t >= track.SelectionStart && t <= track.SelectionStart + track.SelectionLength)
                    g.DrawImage(track.Image, area);
        }

        /// <summary>Puts the frame at Time on the clipboard as a Bitmap.</summary>
        public void CopyFrame()
        {
            Bitmap frame = CurrentFrame(true);
            if (frame != null) Clipboard.SetDataObject(new DataObject(DataFormats.Bitmap, new Bitmap(frame)), true);
        }

        /// <summary>Copies the frame at the selection's start to the clipboard.</summary>
        public void Copy()
        {
            int t = Time;
            Time = selStart;
            CopyFrame();
            Time = t;
        }

        /// <summary>Inserts the clipboard's bitmap as a frame at Time (movies made by CreateNewMovie).</summary>
        public void Paste()
        {
            Image img = ClipboardImage();
            if (img == null || play != null) return;
            int k = Math.Min(pasted.Count, (int)Math.Round(pastedTime / UnitsPerFrame));
            pasted.Insert(k, new Bitmap(img));
            if (pasted.Count == 1) { width = img.Width; height = img.Height; tracks.List.Add(new QTTrack()); }
            pastedTime = (int)Math.Round((k + 1) * UnitsPerFrame);
            owner.Invalidate();
        }

        public void SelectAll() { SetSelection(0, Duration); }

        public void SetSelection(int start, int length)
        {
            selStart = Math.Max(0, Math.Min(start, Duration));
            selLength = Math.Max(0, Math.Min(length, Duration - selStart));
        }

        /// <summary>Adds the clipboard's bitmap as a new track, scaled over the selection.</summary>
        public void AddScaled()
        {
            Image img = ClipboardImage();
            if (img == null) return;
            tracks.List.Add(new QTTrack { Image = new Bitmap(img), SelectionStart = selStart, SelectionLength = selLength });
            owner.Invalidate();
        }

        static Image ClipboardImage()
        {
            IDataObject data = Clipboard.GetDataObject();
            return data != null && data.GetDataPresent(DataFormats.Bitmap) ? data.GetData(DataFormats.Bitmap, true) as Image : null;
        }

        /// <summary>Writes one image per frame, numbered before the destination's extension.</summary>
        internal void ExportFrames(string destination)
        {
            string dir = Path.GetDirectoryName(Path.GetFullPath(destination));
            string ext = Path.GetExtension(destination);
            if (ext == "") ext = ".jpg";
            string name = Path.Combine(dir, Path.GetFileNameWithoutExtension(destination));
            if (play != null) { play.Media.ExportFrames(name + "%04d" + ext); return; }
            for (int i = 0; i < pasted.Count; i++)
                pasted[i].Save(name + (i + 1).ToString("0000") + ext, Format(ext));
        }

        static System.Drawing.Imaging.ImageFormat Format(string ext)
        {
            switch (ext.ToLowerInvariant())
            {
                case ".png": return System.Drawing.Imaging.ImageFormat.Png;
                case ".bmp": return System.Drawing.Imaging.ImageFormat.Bmp;
                default: return System.Drawing.Imaging.ImageFormat.Jpeg;
            }
        }
    }

    /// <summary>Writes a movie as an image sequence, one image per frame.</summary>
    public class QTExporter
    {
        QTMovie source;
        public string TypeName { get; set; }
        public string DestinationFileName { get; set; }

        public QTExporter() { TypeName = "Image Sequence"; }

        public void SetDataSource(object source) { this.source = source as QTMovie; }

        /// <summary>Asks where to write; Cancel clears the destination, so nothing is exported.</summary>
        public void ShowExportDialog()
        {
            using (var dlg = new SaveFileDialog())
            {
                dlg.Title = "Exportar";
                dlg.Filter = "JPEG (*.jpg)|*.jpg|PNG (*.png)|*.png|BMP (*.bmp)|*.bmp";
                DestinationFileName = dlg.ShowDialog() == DialogResult.OK ? dlg.FileName : null;
            }
        }

        public void BeginExport()
        {
            if (source == null || string.IsNullOrEmpty(DestinationFileName)) return;
            source.ExportFrames(DestinationFileName);
        }
    }

    public class QTExporters
    {
        readonly List<QTExporter> list = new List<QTExporter>();
        public void Add() { list.Add(new QTExporter()); }

        /// <summary>1-based.</summary>
        [System.Runtime.CompilerServices.IndexerName("Item")]
        public QTExporter this[int index] { get { return list[index - 1]; } }
    }

    /// <summary>The QuickTime object of a control: holds its exporters.</summary>
    public class QTQuickTime
    {
        readonly QTExporters exporters = new QTExporters();
        public QTExporters Exporters { get { return exporters; } }
    }
}
