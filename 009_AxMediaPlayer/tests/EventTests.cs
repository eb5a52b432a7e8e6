/*
 * Subscribes to the wrapper's PositionChange, then calls the multicaster's PositionChange and
 * checks that the handler received the wrapper as sender and both positions in order.
 */
using AxMediaPlayer;
using Xunit;

public class EventTests
{
    [Fact]
    public void MulticasterCallRaisesTheWrappersEventWithItsArguments()
    {
        var player = new AxMediaPlayer.AxMediaPlayer();
        object sender = null;
        _MediaPlayerEvents_PositionChangeEvent args = null;
        player.PositionChange += (s, e) => { sender = s; args = e; };

        new AxMediaPlayerEventMulticaster(player).PositionChange(1.5, 9.25);

        Assert.Same(player, sender);
        Assert.Equal(1.5, args.oldPosition);
        Assert.Equal(9.25, args.newPosition);
    }
}
