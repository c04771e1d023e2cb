/// <summary>
/// Supplies a fixed list of nine named defrag modes and a prompt text through IModeSource, for a
/// selection view to show. The array is built once in the constructor and handed out unchanged
/// afterwards.
/// </summary>
internal class DefragOptionsProvider : IModeSource
{
    DefragMode[] choices;

    public DefragOptionsProvider()
    {
        // Entry order here is the order the check boxes are stacked in by the view; only the
        // second entry passes true as its third argument.
        choices = new DefragMode[]
        {
            new NamedDefragMode("fixup, do not optimize",
        "defragmode0", false),
            new NamedDefragMode("fixup, and fast optimization", "defragmode1",true),
            new NamedDefragMode("force together",
        "defragmode2", false),
            new NamedDefragMode("move to end of disk",
        "defragmode3", false),
            new NamedDefragMode("sort files by name",
        "defragmode4", false),
            new NamedDefragMode("sort files by size (smallest first)",
        "defragmode5", false),
            new NamedDefragMode("sort files by last access (newest first)",
        "defragmode6", false),
            new NamedDefragMode("sort files by last change (oldest first)",
        "defragmode7", false),
            new NamedDefragMode("sort files by creation time (oldest first)",
        "defragmode8", false)
        };
    }

    public string Description
    {
        get
        {
            return "Select defragmetation type";
        }
    }
    string IModeSource.Description
    {
        get { return this.Description; }
    }
    public DefragMode[] Possible
    {
        get
        {
            // Returns the field itself, not a copy, so every caller shares this one array.
            return choices;
        }
    }


}
