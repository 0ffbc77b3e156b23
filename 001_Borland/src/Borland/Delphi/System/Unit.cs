/*
 * Holds process-wide settings for the support layer and maps runtime type handles to meta-objects.
 * The static constructor sets defaults and then calls _Initialization. Other units force it to run
 * first through RunClassConstructor. TypeInfo builds one meta-object per type handle on first
 * request and caches it in MetaTypeMap. GetDynamicMetaObject routes object instances through
 * TypeInfo. Length and CompareStr treat a null string as empty.
 */
using System;
using System.Reflection;
using System.Collections;
using System.Runtime.InteropServices;
using System.Text;
using System.Threading;
using System.Windows.Forms;


namespace Borland.Delphi.System
{
	#region Module Unit

	public class Unit
	{
		public static Encoding AnsiEncoding;
		public static readonly ushort[][] MonthDays;
		public static int RandSeed;
		public static object FinalObject;
		[ThreadStatic]
		public static object ThreadObject;
		public static TVCLFreeNotify VCLFreeNotify;
		public static TVCLGetClassName VCLGetClassName;
		public static bool TraditionalClassNames;
		public static IProxySystemSupport ProxySystemSupport;
		
		internal static Thread LMainThread;
		internal static int LastRandSeed;
		internal static Hashtable MetaTypeMap;
		internal static Hashtable MethodMaps;
		internal static _FinalizeHandler OnProcessExit;

		static Unit()
		{
			// Row 0 is a common year and row 1 a leap year; they differ only in February.
			MonthDays = new ushort[][] {new ushort[] {31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}, 
													  new ushort[] {31, 29, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}};
			RandSeed = 0;
			TraditionalClassNames = false;
			ProxySystemSupport = null;
			LastRandSeed = -1;

			_Initialization();
		}	// class initialization

	#region class functions

		/// <summary>
		/// Creates the cache on first use; later calls keep the existing table.
		/// </summary>
		internal static void InitMetaTypeMap() { 
			if (MetaTypeMap == null) 
				MetaTypeMap = new Hashtable();
		}

		/// <summary>
		/// Resolution order: the cached entry; otherwise the static Instance of the type itself if
		/// it derives from TMetaObject, or of its nested Meta class. Failing that, the base type's
		/// meta-object class is constructed again and retargeted with SetInstanceType. The last
		/// fallback is a plain TMetaObject.
		/// </summary>
		public static TMetaObject TypeInfo(RuntimeTypeHandle ATypeHandle)
		{
			TMetaObject LMetaInfo;
			Type LType;
			TMetaObject result;
			
			InitMetaTypeMap();
			result = MetaTypeMap[ATypeHandle] as TMetaObject;
			if (result == null)
			{
				Type LMetaType = Type.GetTypeFromHandle(ATypeHandle);
				LType = LMetaType;
				if (!LType.IsSubclassOf(typeof(TMetaObject)))
					LType = LType.GetNestedType("Meta", BindingFlags.Public | BindingFlags.NonPublic);
				if (LType != null)
					result = LType.GetField("Instance").GetValue(null) as TMetaObject;
				else
				{
					LType = LMetaType.BaseType;
					if (LType != null)
					{
						// The recursion walks up the inheritance chain and caches each ancestor's
						// meta-object as it goes.
						LMetaInfo = TypeInfo(LType.TypeHandle);
						
						LType = LMetaInfo.GetType();
						if (LType.IsSubclassOf(typeof(TMetaObject)))
						{
							ConstructorInfo LConstructor = LType.GetConstructor(Type.EmptyTypes);
							if (LConstructor != null)
							{
								result = LConstructor.Invoke(null) as TMetaObject;
								result.SetInstanceType(ATypeHandle);
							}
						}
					}
					if (result == null)
						result = new TMetaObject(ATypeHandle);
				}
				// Caching here means the fallback construction runs only once per handle, and
				// later calls return the same object.
				MetaTypeMap.Add(ATypeHandle, result);
			}
			return result;
		}

		/// <summary>
		/// Null gives null, and a meta-object is returned as itself. Any other object is resolved
		/// by its runtime type.
		/// </summary>
		public static TMetaObject GetDynamicMetaObject(object Obj)
		{
			if (Obj == null)
				return null;
			else
			{
				if (Obj is TMetaObject)
					return Obj as TMetaObject;
				else
					return TypeInfo(Type.GetTypeHandle(Obj));
			}
		}

		/// <summary>
		/// Unboxes the first public field that reflection reports. A non-int value throws
		/// InvalidCastException, and a type with no public fields throws IndexOutOfRangeException.
		/// </summary>
		internal static int GetMessageID(object Obj)
		{
			FieldInfo Field = Obj.GetType().GetFields()[0];
			return (int)Field.GetValue(Obj);
		}
	
		/// <summary>
		/// Example: Length(null) is 0.
		/// </summary>
		public static int Length([In] string Dest)
		{
			int result = 0;
			if (Dest != null)
				result = Dest.Length;
			
			return result;
		}
		
		/// <summary>
		/// Ordinal comparison by char code that returns -1, 0 or 1, using a 1-based index. Example:
		/// with "ab" and "abc" both characters match and result reaches 3. That exceeds the left
		/// length but not the right, so the answer is -1.
		/// </summary>
		public static int CompareStr([In] string L, [In] string R)
		{
			int result;
			int SLength = Length(L);
			int S2Length = Length(R);

			result=1;
			while ((result <= SLength) && (result <= S2Length)) 
			{
				char C = L[result - 1];
				char C2 = R[result - 1];
				if (C != C2)
				{
					if (C < C2)
						return -1;
					else
						return 1;
				}
				result++;
			}
			if (result <= SLength)
				return 1;
			else if (result <= S2Length)
				return -1;
			else
				return 0;
		}

		/// <summary>
		/// Because the static constructor calls this, the recorded main thread is whichever thread
		/// first touched Unit. Encoding.Default is the system's current ANSI code page.
		/// </summary>
		public static void _Initialization( )
		{
			FinalObject = new TFinalObject();

			AnsiEncoding = Encoding.Default;

			LMainThread = Thread.CurrentThread;
		}
	
	#endregion	

	}

	#endregion
}
