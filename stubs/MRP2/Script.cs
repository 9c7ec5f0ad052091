// Stand-in for the host recorder program's own script types (the maker's program is not
// rebuilt): only the members that the plugins, the SDK and the stand-in host use.
using System;
using System.Collections.Generic;

/// <summary>The active script: its events in order.</summary>
public class Script
{
    public List<MRP2.Script.ScriptItem> Items = new List<MRP2.Script.ScriptItem>();
}

namespace MRP2.Script
{
    public enum Events { MousePosition, MouseEvent, KeyDown, KeyUp, StartProcess, Delay, Keyboard, KeyboardSupplement }

    /// <summary>One event of a script: its kind and its parameter.</summary>
    public struct ScriptItem
    {
        public Events EventType;
        public string EventParameter;
    }

    public static class Convert
    {
        /// <summary>Turns a caption such as "Key Down" into its kind.</summary>
        public static Events StringToEvent(string text)
        {
            return (Events)Enum.Parse(typeof(Events), text.Replace(" ", ""), true);
        }
    }
}
