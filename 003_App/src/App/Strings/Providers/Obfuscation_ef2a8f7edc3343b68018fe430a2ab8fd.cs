#pragma warning disable 1591
namespace App.Strings.Providers {
using App.Strings.Resources;
using System;

public class CaptionProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fou();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class HeadingProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fot();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class TooltipProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fos();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class MessageProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.foq();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class PromptProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fop();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class FooterProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.foo();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class TitleProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fon();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class BannerProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fom();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class NoticeProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fol();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class SubtitleProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fok();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class SummaryProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.foj();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class HintProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.foi();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class LabelProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.foh();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class ErrorProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fog();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class WarningProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fof();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class SuccessProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.foe();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class InfoProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fod();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class ConfirmProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.foc();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class CancelProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.fob();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}

public class ResetProvider : __n5feceb66ffc86f38d952786c.TextProviderBase {
  [System.Runtime.CompilerServices.SpecialName]public virtual string GetText() => ResourceStrings.foa();

  [System.Runtime.CompilerServices.SpecialName]public virtual string GetEmptyText() => String.Empty;
}
}
#pragma warning restore 1591
