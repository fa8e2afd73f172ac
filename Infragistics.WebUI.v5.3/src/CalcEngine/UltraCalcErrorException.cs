/*
 * Exception that carries an UltraCalcErrorValue, as thrown by its RaiseException. Its ToString
 * gives that value's display text in place of the usual exception text.
 */
namespace Infragistics.WebUI.CalcEngine
{
    public class UltraCalcErrorException : UltraCalcException
    {
        private UltraCalcErrorValue errValue;

        public UltraCalcErrorException(UltraCalcErrorValue errorValue)
        {
            this.errValue = errorValue;
        }

        public override string ToString()
        {
            return this.errValue.ToString();
        }

        public UltraCalcErrorValue Value
        {
            get
            {
                return this.errValue;
            }
        }
    }
}
