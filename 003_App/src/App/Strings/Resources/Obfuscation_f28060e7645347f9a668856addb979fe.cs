#pragma warning disable 1591
namespace App.Strings.Resources {
using System;

public class StatusProvider : __n5feceb66ffc86f38d952786c.ResourceProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fnz();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class ActionProvider : __n5feceb66ffc86f38d952786c.ResourceProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fny();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class DialogProvider : __n5feceb66ffc86f38d952786c.ResourceProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fnx();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class MenuProvider : __n5feceb66ffc86f38d952786c.ResourceProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fnw();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class ToolbarProvider : __n5feceb66ffc86f38d952786c.ResourceProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fnv();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}
}
#pragma warning restore 1591
