/*
 * Calc-engine exception subtype that catch clauses can tell apart from UltraCalcException. Its
 * constructors only forward to the base.
 */
namespace Infragistics.WebUI.CalcEngine
{
    using System;

    public class UltraCalcValueException : UltraCalcException
    {
        public UltraCalcValueException()
        {
        }

        public UltraCalcValueException(string message) : base(message)
        {
        }

        public UltraCalcValueException(string message, Exception innerException) : base(message, innerException)
        {
        }
    }
}
