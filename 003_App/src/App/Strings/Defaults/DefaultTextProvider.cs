#pragma warning disable 1591
namespace App.Strings.Defaults {
using System;

public class DefaultTextProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => global::App.Strings.Resources.ResourceStrings.fov();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}
}
#pragma warning restore 1591
