/*
 * Reports whether a type is one of eight built-in integer types after unwrapping Nullable<T>, so
 * int? counts as int, while enums, char, decimal and floating types return false.
 */
using System;

namespace ShopeeSdkV2
{
    public static class JsonExtensions
    {
        public static bool IsIntegerType(this Type type)
        {
            type = Nullable.GetUnderlyingType(type) ?? type;
            return  type == typeof (long)
                || type == typeof (ulong)
                || type == typeof (int)
                || type == typeof (uint)
                || type == typeof (short)
                || type == typeof (ushort)
                || type == typeof (byte)
                || type == typeof (sbyte);
        }
    }
}
