/*
 * Serializable exception for custom action failures; its message constructors format text with
 * string.Format, optionally wrapping an inner exception.
 */
using System;

namespace Brarozo.GenInstaller.CustomAction
{
    [Serializable]
    public class CustomActionException : Exception
    {
        public CustomActionException() { }
        /// <summary>
        /// A format lacking args still goes through string.Format, so literal braces must be
        /// doubled, or a FormatException is thrown.
        /// </summary>
        public CustomActionException(string format, params object[] args) : base(string.Format(format, args)) { }
        public CustomActionException(Exception inner, string format, params object[] args) : base(string.Format(format, args), inner) { }
        protected CustomActionException(System.Runtime.Serialization.SerializationInfo info,
          System.Runtime.Serialization.StreamingContext context) : base(info, context) { }
    }
}
