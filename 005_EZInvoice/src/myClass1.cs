/*
 * Converts loosely typed values to double or int, returning 0 instead of throwing when the value
 * is null, not numeric or out of range.
 */
using System;
using System.Net.Mail;
using PrintTools;
using System.Globalization;

namespace EZInvoice
{
    class myClass1
    {
        public bool isNumeric(object expression)
        {

            bool isNum;

            double retNum;



            // NumberStyles.Any with invariant culture accepts signs, thousands separators,
            // currency symbols and exponents.
            isNum = Double.TryParse(Convert.ToString(expression), NumberStyles.Any, NumberFormatInfo.InvariantInfo, out retNum);

            return isNum;

        }
        public double ToDoubleSafe(object INSER)
        {
            try
            {
                // Concatenation turns null into an empty string, which isNumeric rejects, so null
                // yields 0.
                INSER = INSER + "";
                if (isNumeric(INSER) == true)
                {
                    return Convert.ToDouble(INSER);
                }
                else
                {
                    return 0;
                }

            }
            catch (Exception e)
            {
                return 0;
            }
        }

        public int CINT_X(object INSER)
        {
            try
            {
                INSER = INSER + "";
                if (isNumeric(INSER) == true)
                {
                    // Midpoints round away from zero (2.5 gives 3, -2.5 gives -3). Values outside
                    // the Int32 range throw in Convert.ToInt32, and the catch returns 0.
                    return Convert.ToInt32(Math.Round(Convert.ToDouble(INSER), 0, MidpointRounding.AwayFromZero));
                }
                else
                {
                    return 0;
                }

            }
            catch (Exception e)
            {
                return 0;
            }

        }

    }
}
