namespace Lorvinix.Encrypt {
	using System;
	using System.Security.Cryptography;
	using System.Text;

	/// <summary>
	/// Password hashing as the DalnoLix folder uses it: the hash of the UTF-8 text followed by an optional salt,
	/// as Base64. The salt is 8 random bytes as Base64 (12 characters, the size of fSalt).
	/// </summary>
	public class MEHash {
		public enum MEHashType {
			MD5 = 0
		}

		private readonly MEHashType mType;

		public bool UseSalt { get; set; }

		/// <summary>
		/// The salt of the last CreateHash call; empty when it used none.
		/// </summary>
		public string SaltValue { get; private set; } = string.Empty;

		public MEHash() : this(MEHashType.MD5) {
		}

		public MEHash(MEHashType pType) {
			this.mType = pType;
		}

		/// <summary>
		/// pUseSalt True makes a new random salt (read it back from SaltValue); False hashes
		/// without a salt.
		/// </summary>
		public string CreateHash(string pText, bool pUseSalt) {
			this.UseSalt = pUseSalt;
			string wSalt = string.Empty;
			if(pUseSalt) {
				byte[] wBytes = new byte[8];
				using(RandomNumberGenerator wRng = RandomNumberGenerator.Create()) {
					wRng.GetBytes(wBytes);
				}
				wSalt = Convert.ToBase64String(wBytes);
			}
			return this.CreateHash(pText, wSalt);
		}

		/// <summary>
		/// Hashes with the given salt (Nothing or empty: none), to check a stored hash.
		/// </summary>
		public string CreateHash(string pText, string pSalt) {
			this.SaltValue = pSalt ?? string.Empty;
			byte[] wData = Encoding.UTF8.GetBytes((pText ?? string.Empty) + this.SaltValue);
			using(HashAlgorithm wAlg = this.createAlgorithm()) {
				return Convert.ToBase64String(wAlg.ComputeHash(wData));
			}
		}

		private HashAlgorithm createAlgorithm() {
			switch(this.mType) {
				case MEHashType.MD5:
					return MD5.Create();
				default:
					throw new NotSupportedException(this.mType.ToString());
			}
		}
	}
}
