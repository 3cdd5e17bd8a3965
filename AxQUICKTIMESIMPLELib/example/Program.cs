// Hosts AxQuickTimeSimple with the stand-in control and drives it.
// Usage: QuickTimeSimpleExample.exe MOVIE
using System;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using AxQUICKTIMESIMPLELib;

class Program
{
    static void Main(string[] args)
    {
        var player = new AxQuickTimeSimple();
        // The control isn't attached yet, so ocx is null and this setter throws
        // InvalidActiveXStateException, which is printed instead of ending the run.
        try { player.MovieName = args[0]; }
        catch (AxHost.InvalidActiveXStateException e) { Console.WriteLine("Before attaching: " + e); }

        // The host's part, which Windows' AxHost does itself from the CLSID and Mono's never does.
        const BindingFlags flags = BindingFlags.Instance | BindingFlags.NonPublic;
        // Order matters here: AttachInterfaces casts GetOcx's result into ocx, and CreateSink
        // hooks events to that ocx, so the instance must be stored first.
        typeof(AxHost).GetField("instance", flags).SetValue(player, new Stubs.QuickTimeSimple());
        typeof(AxQuickTimeSimple).GetMethod("AttachInterfaces", flags).Invoke(player, null);
        typeof(AxQuickTimeSimple).GetMethod("CreateSink", flags).Invoke(player, null);

        // With ocx now set, the same assignment goes through to the control.
        player.MovieName = args[0];
        bool opened = player.OpenMovie();
        Console.WriteLine("OpenMovie: " + opened);
        // A false result from OpenMovie ends the run before any size, time or playback call.
        if (!opened) return;
        Console.WriteLine("MovieWidth: " + player.MovieWidth);
        Console.WriteLine("MovieHeight: " + player.MovieHeight);
        Console.WriteLine("MovieDuration (ms): " + player.MovieDuration);
        player.PlayMovie();
        // Each sleep lets time pass before MovieTime is read, so the printed values show how
        // playing, pausing and resuming affect the position.
        Thread.Sleep(500);
        Console.WriteLine("MovieTime after PlayMovie, 0.5 s: " + player.MovieTime);
        player.PauseMovie();
        Thread.Sleep(300);
        Console.WriteLine("MovieTime after PauseMovie, 0.3 s: " + player.MovieTime);
        player.ResumeMovie();
        Thread.Sleep(300);
        Console.WriteLine("MovieTime after ResumeMovie, 0.3 s: " + player.MovieTime);
        player.StopMovie();
        Console.WriteLine("MovieTime after StopMovie: " + player.MovieTime);
        player.CloseMovie();
        Console.WriteLine("MovieDuration after CloseMovie: " + player.MovieDuration);
    }
}
