// Stand-in for Control.DeviceDpi and Form.OnDpiChanged with DpiChangedEventArgs, which net48 has
// but Mono's Windows Forms lacks: a form that overrides OnDpiChanged fails to load under Mono.
// SpelForm takes these from this Form, in its own namespace, instead.
namespace Mastermind.Ui;

internal class Form : System.Windows.Forms.Form
{
    /// <summary>The dpi of the screen the window is on, read from its Graphics.</summary>
    public new int DeviceDpi
    {
        get
        {
            using var g = CreateGraphics();
            return (int)Math.Round(g.DpiX);
        }
    }

    /// <summary>Mono raises no dpi change, so nothing calls this; it is there to be overridden.</summary>
    protected virtual void OnDpiChanged(DpiChangedEventArgs e) { }
}

internal sealed class DpiChangedEventArgs : EventArgs
{
}
