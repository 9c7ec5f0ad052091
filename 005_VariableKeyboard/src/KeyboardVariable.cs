/*
 * Defines a named substitution rule that can be bound to a grid. Each rule has a name to look for
 * in typed text, a value to put in its place, and a matching mode. A string value stays fixed. An
 * integer value moves by its increment each time PerformAction runs. Both kinds keep the value
 * they were built with so it can be restored later. Setters on the outer class raise
 * PropertyChanged so bound views refresh.
 */
using System;

using System.ComponentModel;

namespace VariableKeyboard
{
    public class KeyboardVariable : INotifyPropertyChanged
    {
        public event PropertyChangedEventHandler PropertyChanged;
        /// <summary>
        /// Raises PropertyChanged with the given property name. It does nothing when no handler is
        /// attached.
        /// </summary>
        private void NotifyPropertyChanged(string name)
        {
            if (PropertyChanged != null)
                PropertyChanged(this, new PropertyChangedEventArgs(name));
        }

        private string _name = "";
        private KeyboardVariableValue _value;
        private FindMethods _findMethod;



        public KeyboardVariable(string name, KeyboardVariableValue value, FindMethods findMethod)
        {
            Name = name;
            Value = value;
            FindMethod = findMethod;
        }

        public string Name { get { return _name; } set { _name = value; NotifyPropertyChanged("Name"); } }
        public KeyboardVariableValue Value { get { return _value; } set { _value = value; NotifyPropertyChanged("Value"); } }
        /// <summary>
        /// Computed from the current value object on each read. It has no change notification of
        /// its own.
        /// </summary>
        public string Action { get { return this.Value.GetActionString(); }}
        public FindMethods FindMethod { get { return _findMethod; } set { _findMethod = value; NotifyPropertyChanged("FindMethod"); } }




        /// <summary>
        /// Chooses how playback finds Name in keyboard event text: as a substring, as the whole
        /// text, or as a regular expression pattern.
        /// </summary>
        public enum FindMethods { Contains, Whole, RegularExpression }

        /// <summary>
        /// Value holds the live object. DefaultValue is the snapshot taken by Initialize.
        /// Subclasses call Initialize last in their constructors, so the default equals the
        /// starting value.
        /// </summary>
        public abstract class KeyboardVariableValue
        {
            private object _defaultValue;

            public abstract void PerformAction();

            public object DefaultValue { get { return _defaultValue; } }



            public void RestoreDefaultValue()
            {
                // Writes the base field directly. The subclasses' "new" Value properties read and
                // write this same field, so the restore shows through them too.
                Value = DefaultValue;
            }

            public object Value;
            /// <summary>
            /// This text is what playback inserts into events and writes to the log.
            /// </summary>
            public override string ToString() { return Value.ToString(); }
            public virtual string GetActionString() { return "No action"; }

            public void Initialize()
            {
                _defaultValue = Value;
            }
        }

        public class StringValue : KeyboardVariableValue
        {
            public StringValue(string value)
            {
                Value = value;
                Initialize();
            }


            /// <summary>
            /// Hides the base field with a string-typed view of the same storage.
            /// </summary>
            public new string Value { get { return base.Value.ToString(); } set { base.Value = value; } }
            public new string DefaultValue { get { return base.DefaultValue.ToString(); } }

            /// <summary>
            /// String values stay the same after a replacement.
            /// </summary>
            public override void PerformAction()
            {
            }
        }

        public class IntegerValue : KeyboardVariableValue
        {
            /// <summary>
            /// Added to Value after each replacement. It may be negative or zero.
            /// </summary>
            public int IncrementValue;


            /// <summary>
            /// Unboxes the base object. The constructors only ever store ints here.
            /// </summary>
            public new int Value { get { return (int)base.Value; } set { base.Value = value; } }
            public new int DefaultValue { get { return (int)base.DefaultValue; } }

            public IntegerValue(int value)
            {
                Value = value;
                Initialize();
            }

            public IntegerValue(int value, int incValue)
            {
                Value = value;
                IncrementValue = incValue;
                Initialize();
            }

            public override void PerformAction()
            {
                // For example, Value 5 with IncrementValue -2 becomes 3 after one replacement.
                Value += IncrementValue;
            }
            public override string GetActionString()
            {
                // Zero takes the else branch and reads "Decrease by 0". An increment of -3 reads
                // "Decrease by 3".
                if (IncrementValue > 0)
                    return "Increase by " + IncrementValue;
                else
                    return "Decrease by " + Math.Abs(IncrementValue);
            }
        }
    }
}
