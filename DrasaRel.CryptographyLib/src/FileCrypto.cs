using System;
using System.Resources;
using System.Text;
using System.IO;
using System.Threading;
using System.Runtime;
using System.Drawing;
using System.ComponentModel;
using System.Collections;
using System.Security.Cryptography;
using System.ComponentModel.Design;
using System.Windows.Forms.Design;
using System.Configuration.Assemblies;

namespace DrasaRel.CryptographyLib
{
	/// <summary>
	/// Summary description for AboutDesigner.
	/// </summary>
	internal class AboutDesigner : System.ComponentModel.Design.ComponentDesigner
	{
		public AboutDesigner()
		{
			DesignerVerb verb = new DesignerVerb("About FileCrypto...", new EventHandler(OnVerbAbout));  
			base.Verbs.Add(verb);
		}

		private void OnVerbAbout(object sender, EventArgs e)
		{ 
			AboutForm dlg = new AboutForm((((FileCrypto)Component)).Version);
			dlg.SetRegisteredValues(1);
			
			dlg.ShowDialog();
			dlg.Dispose();
		}
	}

	/// <summary>
	/// Encryption/Decryption algorithms supported
	/// </summary>
	public enum EncryptionAlgorithm 
	{ 
		DES,
		RC2,
		Rijndael,
		TripleDES
	};

		
	/// <summary>
	/// The FileCrypto class is responsible for encryption and decryption of files using different encryption algorithms.
	///	We encrypt by file name given incoming cleartext and outgoing cipher file names.
	/// </summary>
	[ToolboxBitmapAttribute(typeof(FileCrypto))]
	[LicenseProvider(typeof(DrasaRelLicenseProvider))]
	[DesignerAttribute(typeof(AboutDesigner))]
	public class FileCrypto: Component
	{
#region private fields

		// FileCrypto version
		private const string version = "1.0.2";

		private const int fileStatusBytes = 32000;

		// Encryption Key
		private byte[] key;

		// Initialization Vector(IV)
		private byte[] iv;

		// Encryption Algorithm
		private EncryptionAlgorithm algorithm;

		// FileStatus Event Handler
		private FileStatusEventHandler onFileStatus;

		// FileComplete Event Handler
		private FileCompleteEventHandler onFileComplete;

		// Input file name
		private string inFileName = "";

		// Output File Name
		private string outFileName = "";

		// Password
		private string password = "";

		// process threads
		private ArrayList processThread = null;

		private License license = null;

#endregion

#region public methods and properties

		/// <summary>
		/// Default constructor
		/// </summary>
		public FileCrypto()
		{
			processThread = new ArrayList(5);
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (license != null)
				{
					license.Dispose();
					license = null;
				}
			}
			base.Dispose (disposing);
		}

		~FileCrypto()
		{
			Dispose(false);
		}


		/// <summary>
		/// Get's the FileCrypto version
		/// </summary>
		[
		Description("Determines the FileCrypto Version."),
		]
		public string Version
		{
			get {return version;}
		}

		/// <summary>
		/// Get's the Key associated with the password property
		/// </summary>
		[
		Description("Determines the Key associated with the Password Property."),
		Browsable(false),
		]
		public byte[] Key
		{
			get {return key;}
		}

		/// <summary>
		/// Get's the IV associated with the password property
		/// </summary>
		[
		Description("Determines the IV associated with the Password Property."),
		Browsable(false),
		]
		public byte[] IV
		{
			get {return iv;}
		}

		/// <summary>
		/// Set's the input file name
		/// </summary>
		[
		Description("Determines the input file name."),
		Editor(typeof(System.Windows.Forms.Design.FileNameEditor),typeof(System.Drawing.Design.UITypeEditor))
		]
		public string InFileName
		{
			get {return inFileName;}
			set {inFileName = value;}
		}

		/// <summary>
		/// Set's the output file name
		/// </summary>
		[
		Description("Determines the output file name."),
		Editor(typeof(System.Windows.Forms.Design.FileNameEditor),typeof(System.Drawing.Design.UITypeEditor))
		]
		public string OutFileName
		{
			get {return outFileName;}
			set {outFileName = value;}
		}

		/// <summary>
		/// Set's the password property
		/// </summary>
		[
		Description("Determines the password for encryption/decryption."),
		]
		public string Password
		{
			get {return password;}
			set {password = value;}
		}

		/// <summary>
		/// Set's the Encryption Algorithm
		/// </summary>
		[
		Description("Determines which Cryptography algorithm to use."),
		]
		public EncryptionAlgorithm Algorithm
		{
			get {return algorithm;}
			set {algorithm = value;}
		}

		/// <summary>
		/// FileStatus is an event which is fired for every 32k of the file bytes encrypted/Decrypted
		/// </summary>
		[
		Description("Fired for every 32k of data encrypted/decrypted")
		]
		public event FileStatusEventHandler FileStatus
		{
			add {onFileStatus += value;}
			remove {onFileStatus -= value;}
		}

		/// <summary>
		/// FileComplete is an event which is fired for each file processed
		/// </summary>
		[
		Description("Fired for each file processed")
		]
		public event FileCompleteEventHandler FileComplete
		{
			add {onFileComplete += value; }
			remove {onFileComplete -= value; }
		}

		/// <summary>
		/// Encrypt is a method which is responsible for performing any necessary file encryption.
		/// </summary>
		public void Encrypt()
		{
			try
			{
				if (ValidateProperties())
				{
					SetKeyIV();

					// The thread works with this call's values, which a later call may change before it starts
					string inFile = inFileName, outFile = outFileName;
					EncryptionAlgorithm alg = algorithm;
					byte[] k = key, v = iv;
					int   threadId  = processThread.Add(new Thread(() => EncryptFile(inFile, outFile, alg, k, v)));
					Thread thread = (Thread)processThread[threadId];
					thread.IsBackground = true;
					thread.Start();
				}
			}
			catch
			{
				throw;
			}
		}

		/// <summary>
		/// Abort is a method which is responsible for stoping any file encryption/decryption.
		/// </summary>
		public void Abort()
		{
			foreach (Thread th in processThread)
			{
				th.Abort();
			}
		}
	
		/// <summary>
		/// Decrypt is a method which is responsible for performing any necessary file decryption.
		/// </summary>
		public void Decrypt()
		{
			try
			{
				if (ValidateProperties())
				{
					SetKeyIV();

					// The thread works with this call's values, which a later call may change before it starts
					string inFile = inFileName, outFile = outFileName;
					EncryptionAlgorithm alg = algorithm;
					byte[] k = key, v = iv;
					int   threadId  = processThread.Add(new Thread(() => DecryptFile(inFile, outFile, alg, k, v)));
					Thread thread = (Thread)processThread[threadId];
					thread.IsBackground = true;
					thread.Start();
				}
			}
			catch
			{
				throw;
			}
		}

#endregion
	
#region private methods

		/// <summary>
		/// Performs the actual file encryption with the names, algorithm, key and IV given to it
		/// </summary>
		private void EncryptFile(string inFileName, string outFileName, EncryptionAlgorithm algorithm, byte[] key, byte[] iv)
		{
			#region buffer size
			
			string		inFile =	inFileName; 
			int			buffSize =	4096;
			string		outFile = outFileName;
			byte[]		buffbin = new byte[buffSize];

			long		numBytes = 0;
			long		totalBytes = 0;
			int			n = 0; // number of bytes read.
		
			#endregion

			#region Create CryptoStram Encryptor
			ICryptoTransform		ict;
			SymmetricAlgorithm	sAlg;
			
			try
			{
				sAlg = GetEncryptionClass(algorithm);

				// Rijndael requires the block size to be the same as the byte array
				if (algorithm == EncryptionAlgorithm.Rijndael)
				{
					sAlg.BlockSize = iv.Length * 8;
				}

				ict = sAlg.CreateEncryptor(key, iv);
			}
			catch
			{
				throw;
			}
			#endregion
		
			FileStream fin = null; 
			FileStream fout = null;
			CryptoStream cs = null;
		
			// Open the inputFile and output file
			
			try
			{
				#region encrypt and save the file
				
				fin = new FileStream(inFile, FileMode.Open, FileAccess.Read);
				fout = new FileStream(outFile, FileMode.OpenOrCreate, FileAccess.Write);
				fout.SetLength(0);
				

				//Find out the overall size so we can do some progress reporting in the Encryption
				numBytes = fin.Length;

				//Create the CryptoStream object that we will do the writing with.
				cs = new CryptoStream(fout,ict, CryptoStreamMode.Write);


				// Read the inputFile, and then Write them to the CryptoStream.
				long	lastSize = 0;
				long	nextSize = 0;
				float	percentDone;
				
				while(totalBytes < numBytes && Thread.CurrentThread.IsAlive)
				{
					n = fin.Read(buffbin, 0, buffSize);

					// Write the array of bytes to the cryptostream, and encrypt it.
					cs.Write(buffbin, 0, n);
					totalBytes += n;

					#region report the percentage done when we reach another 32k file length

					if (onFileStatus != null)
					{
						nextSize = totalBytes / fileStatusBytes;
						if (nextSize > 0 && nextSize > lastSize)
						{
							lastSize = nextSize;
							percentDone = ((float)totalBytes / (float)fin.Length) * 100;
							lock(this) 
							{
								OnFileStatus(new FileStatusEventArgs(fout.Name, totalBytes, (int)percentDone, true));
							}
						}
					}

					#endregion
				}

				//Close open streams.
				cs.Close();
				fin.Close();
				fout.Close();

				cs = null;
				fin = null;
				fout = null;
				// Fire the event indicating the file is complete
				if (onFileComplete != null)
				{
					lock(this) 
					{
						OnFileComplete(new FileCompleteEventArgs(outFile, true, (int)totalBytes)); 
					}
				}
				#endregion
			}
			catch   
			{
				// A failure (a locked or full output file, a wrong password) ends the thread with no
				// FileComplete; an exception left unhandled here would end the whole program.
			}
			finally 
			{
				if (cs != null)cs.Close();
				if (fin != null)fin.Close();
				if (fout != null)fout.Close();
			}
			
		}

		/// <summary>
		/// Performs the actual file decryption with the names, algorithm, key and IV given to it
		/// </summary>
		private void DecryptFile(string inFileName, string outFileName, EncryptionAlgorithm algorithm, byte[] key, byte[] iv)
		{
			#region buffer size
			
			string		inFile = inFileName; 
			int			buffSize = 4096;
			string		outFile = outFileName;
			byte[]		buffbin = new byte[buffSize];

			long		numBytes = 0;
			long		totalBytes = 0;
			int			n = 0; // number of bytes read.
		
			#endregion

			#region Create CryptoStram Decryptor
			ICryptoTransform		ict;
			SymmetricAlgorithm	sAlg;
			
			try
			{
				sAlg = GetEncryptionClass(algorithm);

				// Rijndael requires the block size to be the same as the byte array
				if (algorithm == EncryptionAlgorithm.Rijndael)
				{
					sAlg.BlockSize = iv.Length * 8;
				}

				ict = sAlg.CreateDecryptor(key, iv);
			}
			catch
			{
				throw;
			}
			
			#endregion
			
			FileStream fin = null; 
			FileStream fout = null;
			CryptoStream cs = null;

			// Open the inputFile and output file
			
			try
			{
				#region decrypt and save the file
				fin = new FileStream(inFile, FileMode.Open, FileAccess.Read);
				fout = new FileStream(outFile, FileMode.OpenOrCreate, FileAccess.Write);
				fout.SetLength(0);
				

				//Find out the overall size so we can do some progress reporting in the Decryption
				numBytes = fin.Length;

				//Create the CryptoStream object that we will do the writing with.
				cs = new CryptoStream(fout, ict, CryptoStreamMode.Write);

				// Read the inputFile, and then Write them to the CryptoStream.
				long	lastSize = 0;
				long	nextSize = 0;
				float	percentDone;
				
				while(totalBytes < numBytes && Thread.CurrentThread.IsAlive)
				{
					n = fin.Read(buffbin, 0, buffSize);

					// Write the array of bytes to the cryptostream, and decrypt it.
					cs.Write(buffbin, 0, n);
					totalBytes += n;

					#region report the percentage done when we reach another 32k file length
					if (onFileStatus != null)
					{
						nextSize = totalBytes / fileStatusBytes;
						if (nextSize > 0 && nextSize > lastSize)
						{
							lastSize = nextSize;
							percentDone = ((float)totalBytes / (float)fin.Length) * 100;
							lock(this) 
							{
								OnFileStatus(new FileStatusEventArgs(fout.Name, totalBytes, (int)percentDone, false));
							}
						}
					}

					#endregion
				}

				//Close open streams.
				cs.Close();
				fin.Close();
				fout.Close();

				cs = null;
				fin = null;
				fout = null;

				// Fire the event indicating the file is complete
				if (onFileComplete != null)
				{
					lock(this) {OnFileComplete(new FileCompleteEventArgs(outFile, false, (int)totalBytes));}
				}
				#endregion
			}
			catch   
			{
				// A failure (a locked or full output file, a wrong password) ends the thread with no
				// FileComplete; an exception left unhandled here would end the whole program.
			}
			finally 
			{
				if (cs != null)cs.Close();
				if (fin != null)fin.Close();
				if (fout != null)fout.Close();
			}
			
		}

		/// <summary>
		/// Validates the incoming file names and password/
		/// </summary>
		/// <returns></returns>
		private bool ValidateProperties()
		{
			// Validate if the password has a valid length
			if (password.Length == 0)
			{
				throw new InvalidPasswordLengthException("Password property is empty");
			}
			
			// Validate if the in file name has a valid length
			if (inFileName.Length == 0)
			{
				throw new InvalidInFileNameException("InFileName property is empty");
			}

			// Validate if the out file name has a valid length
			if (outFileName.Length == 0)
			{
				throw new InvalidOutFileNameException("OutFileName property is empty");
			}

			if (!File.Exists(inFileName))
			{
				throw new InvalidInFileNameException("InFileName does not exist");
			}

			return true;
		}

		/// <summary>
		/// Returns the hash of the given string, padded with spaces
		/// to the largest legal key size of the algorithm in bytes.
		/// </summary>
		/// <param name="sPassword">password property</param>
		/// <returns></returns>
		private byte[] GetKeyIVArray(string sPassword)
		{
			SymmetricAlgorithm	sAlg = GetEncryptionClass(algorithm);
			byte[] byteKey;
			KeySizes[] ks = sAlg.LegalKeySizes;
			int maxValue = sPassword.Length;

			// Find the max key size
			foreach(KeySizes keysize in ks)
			{
				maxValue =  keysize.MaxSize / 8;
			}
			
			// pad the keystream with spaces if it's less than the keystream size
			sPassword = sPassword.PadRight(maxValue);

			// Convert the string into a byte array
			ASCIIEncoding aEnc = new ASCIIEncoding();
			byteKey = aEnc.GetBytes(sPassword);

			// Get the hashing class
			HashAlgorithm hashAlgorithm = GetHashClass();
			
			// Compute the hash value from the key stream.
			byteKey = hashAlgorithm.ComputeHash(byteKey);

			return byteKey;
		}

		/// <summary>
		/// Splits the key stream into two byte arrays for key and IV.
		/// </summary>
		private void SetKeyIV()
		{
			// Get the key byte stream
			byte[] byteKeyIV;
			
			try 
			{
				byteKeyIV = GetKeyIVArray(password);
			}
			catch
			{
				throw;
			}

			int keyIVsize = byteKeyIV.Length/2;
			
			key = new byte[keyIVsize];
			iv  = new byte[keyIVsize];

			// Assign the key and iv stream to their respective byte arrays.
			Array.Copy(byteKeyIV, 0, key, 0, keyIVsize);
			Array.Copy(byteKeyIV, keyIVsize, iv, 0, keyIVsize);

		}

		/// <summary>
		/// Get the appropriate hashing class based on the incoming encryption algorithm.
		/// </summary>
		/// <returns>(des)md5 (rc2)sha256 (rijndael)sha512 (3des)sha384</returns>
		private HashAlgorithm GetHashClass()
		{
			switch(algorithm)
			{
				case EncryptionAlgorithm.DES:
					return new MD5CryptoServiceProvider();

				case EncryptionAlgorithm.RC2:
					return new SHA256Managed();

				case EncryptionAlgorithm.Rijndael:		//Largest hash available
					return new SHA512Managed();

				case EncryptionAlgorithm.TripleDES:
					return new SHA384Managed();

				default:
					return new MD5CryptoServiceProvider();
			}
		}

		/// <summary>
		/// Get the appropriate encryption/decryption algorithm based on the incoming encryption algorithm.
		/// </summary>
		/// <returns>(des)DES (rc2)RC2 (rijndael)Rijndael (3des)TripleDES</returns>
		private SymmetricAlgorithm GetEncryptionClass(EncryptionAlgorithm algorithm)
		{
			switch(algorithm)
			{
				case EncryptionAlgorithm.DES:
                    return new DESCryptoServiceProvider();

				case EncryptionAlgorithm.RC2:
					return new RC2CryptoServiceProvider();

				case EncryptionAlgorithm.Rijndael:
					return new RijndaelManaged();

				case EncryptionAlgorithm.TripleDES:
					return new TripleDESCryptoServiceProvider();

				default:
					return new DESCryptoServiceProvider();
			}
		}

		/// <summary>
		/// FileStatusEventHandler
		/// </summary>
		/// <param name="e"></param>
		protected virtual void OnFileStatus(FileStatusEventArgs e) 
		{
			if (onFileStatus != null)
			{
				onFileStatus (this, e);
			}
		}

		/// <summary>
		/// FileCompleteEventHandler
		/// </summary>
		/// <param name="e"></param>
		protected virtual void OnFileComplete(FileCompleteEventArgs e) 
		{
			if (onFileComplete != null)
			{
				onFileComplete (this, e);
			}
		}
#endregion
		
	}

	public delegate void FileStatusEventHandler(object sender, FileStatusEventArgs e);
	public delegate void FileCompleteEventHandler(object sender, FileCompleteEventArgs e);

}
