/*
 * Extension methods that turn a WinForms DialogResult comparison into a readable boolean test:
 * IsOK, IsCancel, IsYes and IsNo each compare against a single result value.
 */
using System.Windows.Forms;

namespace Prinevia.Common.Extensions
{
    public static class DailogResultFunctions
    {
        public static bool IsOK(this DialogResult result)
        {
            return result == DialogResult.OK;
        }

        public static bool IsCancel(this DialogResult result)
        {
            return result == DialogResult.Cancel;
        }

        public static bool IsYes(this DialogResult result)
        {
            return result == DialogResult.Yes;
        }
        public static bool IsNo(this DialogResult result)
        {
            return result == DialogResult.No;
        }
    }
}
