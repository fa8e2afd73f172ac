/*
 * Describes a calculation error as a code, a message and an optional payload. The code-only
 * constructor looks its message up through UCSR, and ToString looks up a separate display string.
 * RaiseException turns the value into a thrown exception.
 */
namespace Infragistics.WebUI.CalcEngine
{
    public class UltraCalcErrorValue
    {
        private UltraCalcErrorCode errorCode;
        private string errorMessage;
        private object errorValue;

        public UltraCalcErrorValue(UltraCalcErrorCode code)
        {
            string name;
            // Each of the five known codes maps to its own "Error_" resource key. Any other code
            // value falls to the Unknown key.
            switch (code)
            {
                case UltraCalcErrorCode.Reference:
                    name = "Error_UCErrorCode_Reference";
                    break;

                case UltraCalcErrorCode.Value:
                    name = "Error_UCErrorCode_Value";
                    break;

                case UltraCalcErrorCode.Div:
                    name = "Error_UCErrorCode_Div";
                    break;

                case UltraCalcErrorCode.NA:
                    name = "Error_UCErrorCode_NA";
                    break;

                case UltraCalcErrorCode.Num:
                    name = "Error_UCErrorCode_Num";
                    break;

                default:
                    name = "Error_UCErrorCode_Unknown";
                    break;
            }
            // Because the lookup goes through UCSR, a missing resource gives "Can't find resource
            // ..." text rather than an empty message.
            this.errorMessage = UCSR.GetString(name);
            this.errorCode = code;
        }

        /// <summary>
        /// Here the message is stored exactly as given, with no resource lookup, and ErrorValue
        /// stays null.
        /// </summary>
        public UltraCalcErrorValue(UltraCalcErrorCode code, string message)
        {
            this.errorCode = code;
            this.errorMessage = message;
        }

        public UltraCalcErrorValue(UltraCalcErrorCode code, string message, object errorValue)
        {
            this.errorCode = code;
            this.errorMessage = message;
            this.errorValue = errorValue;
        }

        /// <summary>
        /// A payload that is already an UltraCalcException is rethrown as it is, which keeps its
        /// own type and message. Otherwise this value is wrapped in a new UltraCalcErrorException.
        /// </summary>
        public void RaiseException()
        {
            if (this.errorValue is UltraCalcException)
            {
                throw ((UltraCalcException) this.errorValue);
            }
            throw new UltraCalcErrorException(this);
        }

        public override string ToString()
        {
            string name;
            // ToString uses "Value_" keys, which are separate from the "Error_" keys behind
            // Message. So ToString and Message can return different text for the same code.
            switch (this.errorCode)
            {
                case UltraCalcErrorCode.Reference:
                    name = "Value_UCErrorCode_Reference";
                    break;

                case UltraCalcErrorCode.Value:
                    name = "Value_UCErrorCode_Value";
                    break;

                case UltraCalcErrorCode.Div:
                    name = "Value_UCErrorCode_Div";
                    break;

                case UltraCalcErrorCode.NA:
                    name = "Value_UCErrorCode_NA";
                    break;

                case UltraCalcErrorCode.Num:
                    name = "Value_UCErrorCode_Num";
                    break;

                default:
                    name = "Value_UCErrorCode_Unknown";
                    break;
            }
            return UCSR.GetString(name);
        }

        public UltraCalcErrorCode Code
        {
            get
            {
                return this.errorCode;
            }
        }

        /// <summary>
        /// Set only by the three-argument constructor. RaiseException checks it for an exception to
        /// rethrow.
        /// </summary>
        public object ErrorValue
        {
            get
            {
                return this.errorValue;
            }
        }

        public string Message
        {
            get
            {
                return this.errorMessage;
            }
        }
    }
}
