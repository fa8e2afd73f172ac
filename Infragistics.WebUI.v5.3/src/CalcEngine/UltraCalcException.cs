/*
 * Base exception for calc-engine errors. Its constructors pass the message and inner exception
 * straight to Exception.
 */
namespace Infragistics.WebUI.CalcEngine
{
    using System;

    public class UltraCalcException : Exception
    {
        public UltraCalcException()
        {
        }

        public UltraCalcException(string message) : base(message)
        {
        }

        public UltraCalcException(string message, Exception innerException) : base(message, innerException)
        {
        }
    }
}
