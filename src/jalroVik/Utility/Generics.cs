/*
 * Static helpers in Visual Basic style: swapping, inline choice, bounds-checked indexing, min and
 * max over IComparable, inclusive range tests, dictionary lookups with defaults, and
 * null-coalescing that also treats DBNull as missing. Conversions from Microsoft.VisualBasic cast
 * untyped Hashtable and object values to the requested type.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace jalroVik.Utility
{
    public sealed class Generics
	{
		private Generics()
		{
		}
		#region "Functions"

		public static void Swap<T>(ref T var1, ref T var2)
		{
			T temp = var1;
			var1 = var2;
			var2 = temp;
		}

		public static T IIf<T>(bool expression, T valueOnTrue, T valueOnFalse)
		{
			if (expression)
				return valueOnTrue;
			else
				return valueOnFalse;
		}

		/// <summary>
		/// An index outside the array gives default(T) instead of throwing; with three values,
		/// index 3 or -1 returns null or zero.
		/// </summary>
		public static T Choose<T>(int index, T[] values)
		{
			if ((index >= 0) && (index < values.Length))
				return values[index];
			else
				return default(T);
		}

		public static T[] NewArray<T>(params T[] values)
		{
			return values;
		}

		/// <summary>
		/// Only a strictly smaller value replaces the current minimum, so the first of equal values
		/// wins, and with no extra values firstValue is returned.
		/// </summary>
		public static T Min<T>(T firstValue, params T[] values) where T : IComparable
		{
            T min = firstValue;

			foreach (T current in values)
			{
				if (min.CompareTo(current) > 0)
				{
					min = current;
				}
			}
			return min;
		}

		public static T Max<T>(T firstValue, params T[] values) where T : IComparable
		{
            T max = firstValue;

			foreach (T current in values)
			{
				if (max.CompareTo(current) < 0)
				{
					max = current;
				}
			}
			return max;
		}


		/// <summary>
		/// Both bounds are inclusive: 5 is in range 5..10, but 11 is not.
		/// </summary>
		public static bool InRange<T>(T testValue, T minValue, T maxValue) where T : IComparable
		{
			return (!((testValue.CompareTo(minValue) < 0) || (testValue.CompareTo(maxValue) > 0)));
		}


		/// <summary>
		/// The stored object is converted with VB rules; the default applies only when the key is
		/// absent, not when its value is null.
		/// </summary>
		public static TValue GetDictionaryValue<TKey, TValue>(Hashtable dict, TKey key, TValue defaultValue)
		{
			if (dict.ContainsKey(key))
				return Conversions.ToGenericParameter<TValue>(dict[key]);
			else
				return defaultValue;
		}


		public static TValue GetDictionaryValue<TKey, TValue>(Dictionary<TKey, TValue> dict, TKey key, TValue defaultValue)
		{
			TValue value;
			return dict.TryGetValue(key, out value) ? value : defaultValue;
		}

		public static string Nvl(string value, string oDefault)
		{
            if (string.IsNullOrEmpty(value))
				return oDefault;
			else
				return value;
		}

		/// <summary>
		/// Null and DBNull both count as missing, but an empty string does not, unlike the string
		/// overload above.
		/// </summary>
		public static object Nvl(object value, object oDefault)
		{
            if (Information.IsNothing(value) | value is DBNull)
				return oDefault;
			else
				return value;
		}

		public static T Nvl<T>(object value, T oDefault)
		{
            if (Information.IsNothing(value) | value is DBNull)
				return oDefault;
			else
				return Conversions.ToGenericParameter<T>(value);
		}

		#endregion
	}
}
