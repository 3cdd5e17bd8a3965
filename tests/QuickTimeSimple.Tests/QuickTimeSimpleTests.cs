/*
 * Tests the Windows Forms ActiveX wrapper AxQuickTimeSimple against a generated movie file. A
 * static initializer runs ffmpeg once to write a two-second 320x240 clip into a new temp folder.
 * Attached then uses reflection to fill AxHost's private instance field with a
 * Stubs.QuickTimeSimple object and runs the wrapper's AttachInterfaces and CreateSink, all without
 * placing the control on a form. The facts check the sizes and duration reported on open, how
 * MovieTime follows play, pause, resume, stop and close, and what calling into a wrapper that was
 * never attached does.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using AxQUICKTIMESIMPLELib;
using Xunit;

public class QuickTimeSimpleTests
{
    /// <summary>
    /// Created when the class is first used; every fact shares this one file, and nothing here
    /// deletes it.
    /// </summary>
    static readonly string Clip = MakeClip();

    static string MakeClip()
    {
        string dir = Path.Combine(Path.GetTempPath(), "qts-" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(dir);
        string clip = Path.Combine(dir, "clip.mov");
        // The test source's 320x240 size and two seconds are the 320, 240 and 2000 that the open
        // test expects.
        using (var p = Process.Start(new ProcessStartInfo("ffmpeg",
            "-v error -f lavfi -i testsrc=size=320x240:rate=30 -t 2 -c:v mpeg4 \"" + clip + "\"") { UseShellExecute = false }))
            p.WaitForExit();
        return clip;
    }

    /// <summary>The host's part, as the example does it: the stand-in where GetOcx finds it.</summary>
    static AxQuickTimeSimple Attached(string movie)
    {
        var player = new AxQuickTimeSimple();
        const BindingFlags flags = BindingFlags.Instance | BindingFlags.NonPublic;
        typeof(AxHost).GetField("instance", flags).SetValue(player, new Stubs.QuickTimeSimple());
        typeof(AxQuickTimeSimple).GetMethod("AttachInterfaces", flags).Invoke(player, null);
        typeof(AxQuickTimeSimple).GetMethod("CreateSink", flags).Invoke(player, null);
        player.MovieName = movie;
        return player;
    }

    [Fact]
    public void OpenGivesSizesAndDurationFromTheFile()
    {
        var player = Attached(Clip);
        Assert.True(player.OpenMovie());
        Assert.Equal(320, player.MovieWidth);
        Assert.Equal(240, player.MovieHeight);
        Assert.Equal(2000, player.MovieDuration);
        Assert.Equal(0, player.MovieTime);
    }

    [Fact]
    public void MissingFileDoesNotOpen()
    {
        Assert.False(Attached(Clip + ".missing").OpenMovie());
    }

    [Fact]
    public void PlayPauseResumeStopClose()
    {
        var player = Attached(Clip);
        player.OpenMovie();
        player.PlayMovie();
        // Sleeping 300 ms before pausing should put MovieTime between 200 and 1000.
        Thread.Sleep(300);
        player.PauseMovie();
        int paused = player.MovieTime;
        Assert.InRange(paused, 200, 1000);
        Thread.Sleep(200);
        // While paused, MovieTime must not advance across the 200 ms wait.
        Assert.Equal(paused, player.MovieTime);
        player.ResumeMovie();
        Thread.Sleep(200);
        Assert.True(player.MovieTime > paused);
        player.StopMovie();
        Assert.Equal(0, player.MovieTime);
        player.CloseMovie();
        Assert.Equal(0, player.MovieDuration);
    }

    [Fact]
    public void PropertyBeforeAttachThrows()
    {
        // A wrapper that was never attached throws on both property and method access, and the
        // member's name appears in the exception text.
        var e = Assert.Throws<AxHost.InvalidActiveXStateException>(() => new AxQuickTimeSimple().MovieWidth);
        Assert.Contains("MovieWidth", e.ToString());
    }

    [Fact]
    public void MethodBeforeAttachThrows()
    {
        var e = Assert.Throws<AxHost.InvalidActiveXStateException>(() => new AxQuickTimeSimple().OpenMovie());
        Assert.Contains("OpenMovie", e.ToString());
    }
}
