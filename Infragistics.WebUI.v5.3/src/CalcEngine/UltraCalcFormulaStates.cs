/*
 * Packs two recalculation flags into one int, with bit 0 for RecalcVisible and bit 1 for
 * RecalcDeferred. A default struct or Reset leaves both flags false.
 */
namespace Infragistics.WebUI.CalcEngine
{
    public struct UltraCalcFormulaStates
    {
        private int formulaStates;
        public bool RecalcVisible
        {
            get
            {
                return (0 != (this.formulaStates & 1));
            }
            set
            {
                if (value)
                {
                    this.formulaStates |= 1;
                }
                else
                {
                    // -2 in two's complement has every bit set except bit 0, so the AND clears
                    // only the visible flag. Likewise, -3 clears only bit 1.
                    this.formulaStates &= -2;
                }
            }
        }

        public bool RecalcDeferred
        {
            get
            {
                return (0 != (this.formulaStates & 2));
            }
            set
            {
                if (value)
                {
                    this.formulaStates |= 2;
                }
                else
                {
                    this.formulaStates &= -3;
                }
            }
        }

        public void Reset()
        {
            this.formulaStates = 0;
        }
    }
}
