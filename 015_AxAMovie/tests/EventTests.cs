/*
 * Raises events through the multicaster and checks two things. Handlers on AxActiveMovie get the
 * control as sender and the arguments in order, and an Error handler's changes come back to the
 * caller.
 */
using AxAMovie;
using Xunit;

public class EventTests
{
    [Fact]
    public void MulticasterCallRaisesTheWrappersEventWithItsArguments()
    {
        var movie = new AxActiveMovie();
        object sender = null;
        DActiveMovieEvents2_StateChangeEvent args = null;
        movie.StateChange += (s, e) => { sender = s; args = e; };

        new AxActiveMovieEventMulticaster(movie).StateChange(0, 2);

        Assert.Same(movie, sender);
        Assert.Equal(0, args.oldState);
        Assert.Equal(2, args.newState);
    }

    [Fact]
    public void ErrorHandlerAnswersTheControlThroughItsArguments()
    {
        var movie = new AxActiveMovie();
        movie.Error += (s, e) => { e.description = "handled: " + e.description; e.cancelDisplay = true; };
        string description = "no file", source = "ActiveMovie";
        bool cancelDisplay;

        // The handler prefixes description and sets cancelDisplay; it leaves source untouched, so
        // source returns unchanged.
        new AxActiveMovieEventMulticaster(movie).Error(5, ref description, ref source, out cancelDisplay);

        Assert.Equal("handled: no file", description);
        Assert.Equal("ActiveMovie", source);
        Assert.True(cancelDisplay);
    }
}
