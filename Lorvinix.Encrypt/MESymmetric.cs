namespace Lorvinix.Encrypt {
	using System;
	using System.Security.Cryptography;
	using System.Text;

	/// <summary>
	/// Symmetric encryption of a text: the key and IV are given as Base64, the plain text is UTF-8,
	/// the cipher text is Base64 (as DalnoLix's GlobalBase saves the connection string).
	/// </summary>
	public class MESymmetric {
		public enum MEEncryptionType {
			aes = 0
		}

		private readonly MEEncryptionType mType;

		private readonly string mText;

		public string KeyBase64 { get; set; }

		public string IVBase64 { get; set; }

		public MESymmetric(MEEncryptionType pType) : this(pType, null) {
		}

		/// <summary>
		/// pText is the plain text that Encrypt() encrypts.
		/// </summary>
		public MESymmetric(MEEncryptionType pType, string pText) {
			this.mType = pType;
			this.mText = pText;
		}

		/// <summary>
		/// Encrypts the text given to the constructor and returns it as Base64.
		/// </summary>
		public string Encrypt() {
			byte[] wPlain = Encoding.UTF8.GetBytes(this.mText ?? string.Empty);
			using(SymmetricAlgorithm wAlg = this.createAlgorithm())
			using(ICryptoTransform wTransform = wAlg.CreateEncryptor()) {
				return Convert.ToBase64String(wTransform.TransformFinalBlock(wPlain, 0, wPlain.Length));
			}
		}

		/// <summary>
		/// Decrypts Base64 cipher text; text that is not Base64 or not encrypted with this key
		/// throws (FormatException or CryptographicException).
		/// </summary>
		public string Decrypt(string pCipherText) {
			byte[] wCipher = Convert.FromBase64String(pCipherText);
			using(SymmetricAlgorithm wAlg = this.createAlgorithm())
			using(ICryptoTransform wTransform = wAlg.CreateDecryptor()) {
				return Encoding.UTF8.GetString(wTransform.TransformFinalBlock(wCipher, 0, wCipher.Length));
			}
		}

		private SymmetricAlgorithm createAlgorithm() {
			SymmetricAlgorithm wAlg;
			switch(this.mType) {
				case MEEncryptionType.aes:
					wAlg = Aes.Create();
					break;
				default:
					throw new NotSupportedException(this.mType.ToString());
			}
			wAlg.Mode = CipherMode.CBC;
			wAlg.Padding = PaddingMode.PKCS7;
			wAlg.Key = Convert.FromBase64String(this.KeyBase64);
			wAlg.IV = Convert.FromBase64String(this.IVBase64);
			return wAlg;
		}
	}
}
