// Example for the ActiveX wrappers 009 (AxMediaPlayer) and 015 (AxAMovie). No ActiveX control can be
// attached here, so it drives 009's public multicaster as the control would and prints what the
// wrapper's event handlers receive.
using System;
using AxMediaPlayer;
using AxAMovie;

static class Example
{
    static void Main()
    {
        var player = new AxMediaPlayer.AxMediaPlayer();
        player.ReadyStateChange += (sender, e) => Console.WriteLine("ReadyStateChange: readyState {0}", (int)e.readyState);
        player.PositionChange += (sender, e) => Console.WriteLine("PositionChange: {0} -> {1}", e.oldPosition, e.newPosition);
        player.ClickEvent += (sender, e) => Console.WriteLine("ClickEvent: button {0}, shift {1} at {2},{3}", e.nButton, e.nShiftState, e.fX, e.fY);
        player.Warning += (sender, e) => Console.WriteLine("Warning {0} ({1}): {2}", e.warningType, e.param, e.description);
        player.EndOfStream += (sender, e) => Console.WriteLine("EndOfStream: result {0}, sender is the player: {1}", e.result, sender == player);

        var control = new AxMediaPlayerEventMulticaster(player);
        control.ReadyStateChange((MediaPlayer.MPReadyStateConstants)4);
        control.PositionChange(0.0, 12.5);
        control.ClickEvent(1, 0, 120, 80);
        control.Warning(2, 7, "buffer low");
        control.EndOfStream(0);

        var movie = new AxActiveMovie();
        movie.StateChange += (sender, e) => Console.WriteLine("StateChange: {0} -> {1}", e.oldState, e.newState);
        movie.PositionChange += (sender, e) => Console.WriteLine("PositionChange: {0} -> {1}", e.oldPosition, e.newPosition);
        Console.WriteLine("AxActiveMovie: subscribed to StateChange and PositionChange; only the ActiveMovie control raises them.");
    }
}
