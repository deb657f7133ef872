namespace AUTO3DES
{
    /// <summary>
    /// Levels of BaseLogger, in rising order: Debug is only buffered, Error and above also go to the error file.
    /// </summary>
    public enum LogLevel
    {
        Debug = 0,
        Info = 1,
        Error = 2
    }

    /// <summary>
    /// Entry and exit of a logged method.
    /// </summary>
    public enum EntryStatus
    {
        ENTER = 0,
        EXIT = 1
    }
}
