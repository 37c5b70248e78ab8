// The example plays the host's part for AxxcText: the native xcText control (ActiveX) cannot be
// created here, so its events are delivered the way the control delivers them, through
// XCTEXTPROJLib._IxcTextEvents on an AxxcTextEventMulticaster.
using System;
using System.Windows.Forms;
using AxXCTEXTPROJLib;

class Program
{
    [STAThread]
    static void Main()
    {
        AxxcText text = new AxxcText();
        text.NotifyComposition += (sender, e) =>
            Console.WriteLine("NotifyComposition: " + e.composition + " (sender is the control: " + (sender == text) + ")");
        text.KeyPressEvent += (sender, e) =>
        {
            Console.WriteLine("KeyPressEvent: " + (char)e.keyAscii);
            e.keyAscii = char.ToUpper((char)e.keyAscii);
        };
        text.Change += (sender, e) => Console.WriteLine("Change");

        XCTEXTPROJLib._IxcTextEvents events = new AxxcTextEventMulticaster(text);
        events.NotifyComposition("かんじ");
        int key = 'a';
        events.KeyPress(ref key);
        Console.WriteLine("key handed back to the control: " + (char)key);
        events.Change();

        try
        {
            Console.WriteLine(text.CtlText);
        }
        catch (AxHost.InvalidActiveXStateException ex)
        {
            Console.WriteLine("CtlText before the control exists: " + ex.GetType().Name);
        }
    }
}
