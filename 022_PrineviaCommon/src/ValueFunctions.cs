/*
 * Extension form of ConvertFunctions.IsNullOrDefault that can be called on a value of any type.
 */
namespace Prinevia.Common
{
    public static class ValueFunctions
    {
        public static bool IsNullOrDefault<T>(this T argument) => ConvertFunctions.IsNullOrDefault(argument);
    }
}
