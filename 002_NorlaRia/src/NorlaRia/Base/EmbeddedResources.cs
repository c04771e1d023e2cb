using System;
using System.IO;
using System.Reflection;

namespace NorlaRia.Base;

public class EmbeddedResources
{
	public static Stream OpenEmbeddedResource(string name)
	{
		try
		{
			name = string.Format(Module.Transform("䵅佚䱆㼉侈峲氡", 4), name);
			return Assembly.GetAssembly(typeof(EmbeddedResources)).GetManifestResourceStream(name);
		}
		catch (Exception ex)
		{
			throw new Exception(string.Format(Module.Transform("䵅佚䱆㼉侈峲氡", 4), name), ex);
		}
	}
}
