namespace ZalviTix.SMTPWizard
{
    /// <summary>
    /// The message priority.
    /// </summary>
    public enum SMTPMessagePriority
    {
        /// <summary>
        /// Values are set explicitly and are not sequential, so code that casts, stores or compares
        /// the numbers depends on them staying as written. Numeric order runs Low, Normal, High.
        /// </summary>
        Normal = 0,
        /// <summary>
        /// Negative, so it sorts below Normal; it does not sit at Normal plus one.
        /// </summary>
        Low = -1,
        High = 2,
    }

    /// <summary>
    /// How to emdbed images within the message body.
    /// </summary>
    public enum SMTPMessageEmbeddedImageType
    {
        /// <summary>
        /// Provide the path to the file on disk -  it will be loaded at the time of sending.
        /// </summary>
        FileOnDisk,
        /// <summary>
        /// Provide the data contenst of the file in a MemoryStream - usefull if you need to transform into a thumbnail for example.
        /// </summary>
        FileInMemory,
    }

    /// <summary>
    /// How to synchronously attach files to a message.
    /// </summary>
    public enum SMTPMessageAttachmentType
    {
        /// <summary>
        /// Provide the path to the file on disk -  it will be loaded at the time of sending.
        /// </summary>
        FileOnDisk,
        /// <summary>
        /// Provide the data contents of the file in a memory stream - usefull if you want to GZip before sending or other data transformation.
        /// </summary>
        FileInMemory,

    }
}
