/*
 * Wraps the vendor dongle library to store and fetch a serial file, identified by mFileID, on a
 * hardware key. Every read or write first calls login, which lazily creates the library Dog object
 * with mFeature and logs in with the vendor code and scope, reusing an open session if there is
 * one. Writes turn a string into bytes and write them. Reads go from bytes to chars to string, and
 * each layer passes a failure through unchanged. The Dog object lives as long as the instance and
 * is released by Dispose.
 */
namespace Lorvinix.SNHelper {
	using Lorvinix.ShareModule;
	using Lorvinix.Contracts.Share;
	using System;

	public class SuperDog:IDisposable {
		/// <summary>
		/// Created on the first login and kept so later calls reuse its session; Dispose sets it
		/// back to null.
		/// </summary>
		private global::SuperDog.Dog mDog;

		public string mVendorCode {
			get {
				return "YOUR_VENDOR_CODE";
			}
		}

		public global::SuperDog.DogFeature mFeature = global::SuperDog.DogFeature.Default;

		public string mScope = "<dogscope />";

		/// <summary>
		/// Identifier of the dongle file that holds the serial data, passed to GetFile on every
		/// read and write.
		/// </summary>
		public int mFileID = 0xfff4;

		public SuperDog() {
		}

		private SuccessFailResult login() {
			if(this.mDog == null) {
				this.mDog = new global::SuperDog.Dog(this.mFeature);
			}
			// An open session returns mDoNothing rather than mSuccess; writeDog stops only on
			// fail, so it treats this as permission to go on.
			if(this.mDog.IsLoggedIn()) {
				return SuccessFailResult.mDoNothing;
			}
			global::SuperDog.DogStatus wStatus = this.mDog.Login(this.mVendorCode, this.mScope);
			// AlreadyLoggedIn counts as success because the existing session can be used as it is.
			if(wStatus == global::SuperDog.DogStatus.StatusOk || wStatus == global::SuperDog.DogStatus.AlreadyLoggedIn) {
				return SuccessFailResult.mSuccess;
			} else {
				SuccessFailResult wRes = SuccessFailResult.createFail(wStatus.ToString());
				if(wStatus == global::SuperDog.DogStatus.DotNetDllBroken) {
					wRes.appendInfo(":Library files may be missing?");
				}
				// The raw library status is attached so callers can inspect the exact code beyond
				// the text message.
				wRes.setCustomData(wStatus);
				return wRes;
			}
		}

		public SuccessFailResult writeDog( Byte[] pBytes) {
			try {
				SuccessFailResult wLoginRes = this.login();
				if(wLoginRes.mResult == EMSuccessFail.fail) {
					return wLoginRes;
				}
				global::SuperDog.DogFile wFile = this.mDog.GetFile(this.mFileID);
				// A file handle that is not logged in cannot be read or written, so the call stops
				// here with a fail result.
				if(!wFile.IsLoggedIn()) {
					return SuccessFailResult.createFail("Failed to get SN file");
				}
				// Writes the whole array, so its length sets how many bytes go to the file.
				var wWriteStatus = wFile.Write(pBytes, 0, pBytes.Length);
				if(wWriteStatus != global::SuperDog.DogStatus.StatusOk) {
					var wRes = SuccessFailResult.createFail(string.Format("Failed to write SN file,ErrCode{0}", wWriteStatus));
					wRes.setCustomData(wWriteStatus);
					return wRes;
				}
				return SuccessFailResult.createSuccessResult("Write SN successfully");
			} catch(Exception ex) {
				return SuccessFailResult.createFailResultAutoConcat("Failed to write SN file", ex);
			}
		}
		public SuccessFailResult writeDogStr( String pData) {
			if(string.IsNullOrEmpty(pData)) {
				return SuccessFailResult.createFailResult("Write dongle data cannot be empty");
			}
			// Each char becomes one byte by keeping its low 8 bits, so "A1" becomes bytes 65 and
			// 49; a null or empty string is rejected before any login.
			var wDatas = Array.ConvertAll(pData.ToCharArray(), p => (Byte)p);
			return this.writeDog( wDatas);
		}
		public SuccessFailResult<Byte[]> readDog( UInt32 pBegin, UInt32 pLength) {
			try {
				SuccessFailResult wLoginRes = this.login();
				if(wLoginRes.isFalse()) {
					return wLoginRes.toSuccessFailResult<Byte[]>();
				}
				global::SuperDog.DogFile wFile = this.mDog.GetFile(this.mFileID);
				if(!wFile.IsLoggedIn()) {
					return SuccessFailResult<Byte[]>.createFail("Failed to get SN file");
				}
				int wFileSzie = 0;
				var wFileSizeStatus = wFile.FileSize(ref wFileSzie);
				if(wFileSizeStatus != global::SuperDog.DogStatus.StatusOk) {
					var wRes = SuccessFailResult<Byte[]>.createFail("Failed to get SN file szie");
					wRes.setCustomData(wFileSizeStatus);
					return wRes;
				}
				// The size check keeps the read within the file: a 64-byte file with pLength 100
				// fails here, while pLength 32 goes on to read into a 32-byte buffer.
				if(wFileSzie < pLength) {
					return SuccessFailResult<Byte[]>.createFail(string.Format("SN file size does not meet requirements [{0}]", pLength));
				}
				Byte[] wBytes = new Byte[pLength];				
				var wReadStatus = wFile.Read(wBytes, 0, wBytes.Length);
				if(wReadStatus != global::SuperDog.DogStatus.StatusOk) {
					var wRes = SuccessFailResult<Byte[]>.createFail(string.Format("Failed to read SN file,ErrCode{0}", wReadStatus));
					wRes.setCustomData(wReadStatus);
					return wRes;
				}
				return SuccessFailResult<Byte[]>.createSuccess(wBytes);
			} catch(Exception ex) {
				return SuccessFailResult<Byte[]>.createFailResultAutoConcat("Failed to read SN file", ex);
			}
		}
		public SuccessFailResult<char[]> readDogChar( UInt32 pBegin, UInt32 pLength) {
			try {
				var wRes = this.readDog( pBegin, pLength);
				if(wRes.mResult != EMSuccessFail.success) {
					return wRes.toSuccessFailResult<char[]>();
				}
				// Each byte widens to the char with the same code, the reverse of the narrowing in
				// writeDogStr.
				char[] wDatas = Array.ConvertAll(wRes.mValue, p => (Char)p);
				return wRes.toSuccessFailResult(wDatas);
			} catch(Exception ex) {
				return SuccessFailResult<char[]>.createExceptionFail("Read dog data error", ex);
			}
		}
		public SuccessFailResult<String> readDogStr( UInt32 pBegin, UInt32 pLength) {
			try {
				var wRes = this.readDogChar( pBegin, pLength);
				if(wRes.mResult != EMSuccessFail.success) {
					return wRes.toSuccessFailResult<string>();
				}
				return wRes.toSuccessFailResult(new string( wRes.mValue));
			} catch(Exception ex) {
				return SuccessFailResult<string>.createExceptionFail("Read dog data error", ex);
			}
		}

		#region IDisposable Support
		/// <summary>
		/// Set on the first Dispose so that later calls do nothing.
		/// </summary>
		private bool disposedValue = false; // 要检测冗余调用

		protected virtual void Dispose(bool disposing) {
			if(!this.disposedValue) {
				if(disposing) {
					if(this.mDog != null) {
						this.mDog.Dispose();
					}
				}
				// Cleared even when disposing is false, so a later login on this instance would
				// create a new Dog.
				this.mDog = null;
				this.disposedValue = true;
			}
		}

		public void Dispose() {
			Dispose(true);
			GC.SuppressFinalize(this);
		}
		#endregion
	}
}
