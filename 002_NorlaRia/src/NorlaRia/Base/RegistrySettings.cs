using System;
using Microsoft.Win32;

namespace NorlaRia.Base;

public class RegistrySettings
{
	private static readonly RegistryKey userKey;

	private static readonly RegistryKey classesRootKey;

	static RegistrySettings()
	{
		try
		{
			userKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Module.Transform("挽旨曤", 16));
			classesRootKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(Module.Transform("挩旭曮", 16));
		}
		catch (Exception ex)
		{
			MessageForm.LogException(ex);
		}
	}

	public static object GetRawValue(string name)
	{
		object value;
		try
		{
			value = userKey.GetValue(name);
		}
		catch (Exception ex)
		{
			MessageForm.LogException(ex);
			value = null;
		}
		return value;
	}

	public static bool GetBool(string name)
	{
		return GetBoolOrDefault(name, false);
	}

	public static bool GetBoolOrDefault(string name, bool defaultValue)
	{
		bool result;
		try
		{
			object value = userKey.GetValue(name);
			if (value != null)
			{
				result = Convert.ToBoolean(value);
			}
			else
			{
				result = defaultValue;
			}
		}
		catch (Exception ex)
		{
			MessageForm.LogException(ex);
			result = defaultValue;
		}
		return result;
	}

	public static int GetInt(string name, int defaultValue)
	{
		int result;
		try
		{
			result = int.Parse(userKey.GetValue(name).ToString());
		}
		catch (Exception ex)
		{
			MessageForm.LogException(ex);
			SetString(name, defaultValue.ToString());
			result = defaultValue;
		}
		return result;
	}

	public static string GetString(string name)
	{
		return GetStringOrDefault(name, null);
	}

	public static string GetStringOrDefault(string name, string defaultValue)
	{
		try
		{
			object value = userKey.GetValue(name);
			return (string)(value ?? defaultValue);
		}
		catch (Exception ex)
		{
			MessageForm.LogException(ex);
			return defaultValue;
		}
	}

	public static void SetString(string name, string value)
	{
		try
		{
			userKey.SetValue(name, value);
		}
		catch (Exception ex)
		{
			MessageForm.LogException(ex);
		}
	}

	public static void SetClassesRootString(string name, string value)
	{
		try
		{
			classesRootKey.SetValue(name, value);
		}
		catch (Exception ex)
		{
			MessageForm.LogException(ex);
		}
	}

	public static string GetClassesRootStringOrDefault(string name, string defaultValue)
	{
		string result;
		try
		{
			object value = classesRootKey.GetValue(name);
			if (value != null)
			{
				result = Convert.ToString(value);
			}
			else
			{
				result = defaultValue;
			}
		}
		catch (Exception ex)
		{
			MessageForm.LogException(ex);
			result = defaultValue;
		}
		return result;
	}
}
