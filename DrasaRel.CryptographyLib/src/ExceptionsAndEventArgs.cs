/*
 * Exception types for an empty password, an empty or missing input file name and an empty output
 * file name, plus event arguments that report a file's progress and its completion.
 */
using System;
namespace DrasaRel.CryptographyLib
{
	/// <summary>
	/// Summary description for InvalidPasswordLengthException.
	/// </summary>
	public class InvalidPasswordLengthException : ApplicationException
	{
		public InvalidPasswordLengthException(string s) : base(s)
		{
		}
	}

	/// <summary>
	/// Summary description for InvalidInFileNameException.
	/// </summary>
	public class InvalidInFileNameException : ApplicationException
	{
		public InvalidInFileNameException(string s) : base(s)
		{
		}
	}

	/// <summary>
	/// Summary description for InvalidOutFileNameException.
	/// </summary>
	public class InvalidOutFileNameException : ApplicationException
	{
		public InvalidOutFileNameException(string s) : base(s)
		{
		}
	}

	/// <summary>
	/// Summary description for FileStatusEventArgs.
	/// </summary>
	public class FileStatusEventArgs : EventArgs
	{
		/// <summary>
		/// Name of the output stream being written.
		/// </summary>
		public string	fileName;
		public long		bytesProcessed;
		/// <summary>
		/// Whole percent of the input read, truncated; for example, 40000 of 100000 bytes gives 40.
		/// </summary>
		public int		percentageCompleted;
		/// <summary>
		/// True while encrypting, false while decrypting.
		/// </summary>
		public bool		encrypting;
		public FileStatusEventArgs(string fileName, long bytesProcessed, int percentageCompleted, bool encrypting)
		{
			this.fileName = fileName;
			this.bytesProcessed = bytesProcessed;
			this.percentageCompleted = percentageCompleted;
			this.encrypting = encrypting;
		}
	}

	/// <summary>
	/// Summary description for FileCompleteEventArgs.
	/// </summary>
	public class FileCompleteEventArgs : EventArgs
	{
		public string	fileName;
		public bool		encrypted;
		/// <summary>
		/// Int while the progress count is long, so the sender casts its long total down.
		/// </summary>
		public int		bytesProcessed;
		public FileCompleteEventArgs(string fileName, bool encrypted, int bytesProcessed)
		{
			this.fileName = fileName;
			this.bytesProcessed = bytesProcessed;
			this.encrypted = encrypted;
		}
	}
}
