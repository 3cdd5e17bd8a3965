// Stand-in for the QuickTimeSimple ActiveX control (the .ocx behind QUICKTIMESIMPLELib and
// AxQUICKTIMESIMPLELib's AxQuickTimeSimple), which cannot be had here. It plays nothing on screen:
// it reads the movie's facts with Stubs.MediaFile (ffprobe) and keeps the play state and clock.
// Time unit: MovieTime and MovieDuration are in milliseconds. While playing, MovieTime runs with
// the wall clock and stops at MovieDuration.
using System;
using System.Diagnostics;
using System.Windows.Forms;

namespace Stubs
{
    public class QuickTimeSimple : QUICKTIMESIMPLELib._DQuickTimeSimple
    {
        enum State { Closed, Stopped, Playing, Paused }

        State state = State.Closed;
        int duration, position;
        readonly Stopwatch clock = new Stopwatch();

        public string MovieName { get; set; }
        public bool PlayOnOpen { get; set; }
        /// <summary>The movie's size once opened; setting it changes the display size only.</summary>
        public int MovieHeight { get; set; }
        public int MovieWidth { get; set; }
        public bool Stretch { get; set; }
        public bool ShowControls { get; set; }

        /// <summary>Milliseconds from the movie's start; setting it seeks.</summary>
        public int MovieTime
        {
            get
            {
                if (state == State.Playing)
                {
                    long t = position + clock.ElapsedMilliseconds;
                    if (t >= duration) { position = duration; state = State.Paused; clock.Reset(); }
                    else return (int)t;
                }
                return position;
            }
            set
            {
                if (state == State.Closed) return;
                position = Math.Max(0, Math.Min(value, duration));
                if (state == State.Playing) clock.Restart();
            }
        }

        /// <summary>Milliseconds, from the file.</summary>
        public int MovieDuration
        {
            get { return duration; }
            set { throw new NotSupportedException("MovieDuration comes from the movie file."); }
        }

        /// <summary>Opens MovieName; False when it is missing or holds no video.</summary>
        public bool OpenMovie()
        {
            CloseMovie();
            MediaFile m = MediaFile.Open(MovieName);
            if (m == null) return false;
            MovieWidth = m.Width;
            MovieHeight = m.Height;
            duration = (int)Math.Round(m.Seconds * 1000);
            state = State.Stopped;
            if (PlayOnOpen) PlayMovie();
            return true;
        }

        /// <summary>Plays from the current time, or from the start when at the end.</summary>
        public void PlayMovie()
        {
            if (state == State.Closed) return;
            if (MovieTime >= duration) position = 0;
            state = State.Playing;
            clock.Restart();
        }

        public void PauseMovie()
        {
            if (state != State.Playing) return;
            position = MovieTime;
            if (state == State.Playing) state = State.Paused;
            clock.Reset();
        }

        public void ResumeMovie()
        {
            if (state == State.Paused) PlayMovie();
        }

        /// <summary>Stops and goes back to the start.</summary>
        public void StopMovie()
        {
            if (state == State.Closed) return;
            state = State.Stopped;
            position = 0;
            clock.Reset();
        }

        public void CloseMovie()
        {
            state = State.Closed;
            position = duration = MovieWidth = MovieHeight = 0;
            clock.Reset();
        }

        public void AboutBox()
        {
            MessageBox.Show("QuickTimeSimple stand-in: reads movies with ffprobe and keeps play state and time; shows no picture.",
                "About QuickTimeSimple");
        }
    }
}
