/*
 * Calc-engine exception subtype that catch clauses can tell apart from UltraCalcException. Its
 * constructors only forward to the base.
 */
namespace Infragistics.WebUI.CalcEngine
{
    using System;

    public class UltraCalcNumberException : UltraCalcException
    {
        public UltraCalcNumberException()
        {
        }

        public UltraCalcNumberException(string message) : base(message)
        {
        }

        public UltraCalcNumberException(string message, Exception innerException) : base(message, innerException)
        {
        }
    }
}
