/*
 * Each delegate takes the raising control as sender and the args class whose name it shares, minus
 * EventHandler; EventTests shows the StateChange args carrying oldState and newState.
 */
namespace AxAMovie
{
    // The delegates of AxActiveMovie's events that carry arguments.
    public delegate void DActiveMovieEvents2_ScriptCommandEventHandler(object sender, DActiveMovieEvents2_ScriptCommandEvent e);
    public delegate void DActiveMovieEvents2_ReadyStateChangeEventHandler(object sender, DActiveMovieEvents2_ReadyStateChangeEvent e);
    /// <summary>
    /// Error handlers answer through their args: the description and cancelDisplay they leave there
    /// are handed back through the multicaster's ref and out parameters, as EventTests checks.
    /// </summary>
    public delegate void DActiveMovieEvents2_ErrorEventHandler(object sender, DActiveMovieEvents2_ErrorEvent e);
    public delegate void DActiveMovieEvents2_MouseUpEventHandler(object sender, DActiveMovieEvents2_MouseUpEvent e);
    public delegate void DActiveMovieEvents2_MouseMoveEventHandler(object sender, DActiveMovieEvents2_MouseMoveEvent e);
    public delegate void DActiveMovieEvents2_MouseDownEventHandler(object sender, DActiveMovieEvents2_MouseDownEvent e);
    public delegate void DActiveMovieEvents2_KeyPressEventHandler(object sender, DActiveMovieEvents2_KeyPressEvent e);
    public delegate void DActiveMovieEvents2_KeyUpEventHandler(object sender, DActiveMovieEvents2_KeyUpEvent e);
    public delegate void DActiveMovieEvents2_KeyDownEventHandler(object sender, DActiveMovieEvents2_KeyDownEvent e);
    public delegate void DActiveMovieEvents2_PositionChangeEventHandler(object sender, DActiveMovieEvents2_PositionChangeEvent e);
    public delegate void DActiveMovieEvents2_StateChangeEventHandler(object sender, DActiveMovieEvents2_StateChangeEvent e);
}
