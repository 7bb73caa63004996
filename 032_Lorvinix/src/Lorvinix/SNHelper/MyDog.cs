/*
 * Reads and writes serial data on a licence dongle, choosing between a vendor-library dongle
 * (SuperDog) and a native-DLL soft dongle (SoftDog32 or SoftDog64). Reads probe the super dongle
 * first and then the soft one, and remember in mDogType which kind answered so later reads go
 * straight to it. Writes try the super dongle first and fall back to the soft one when that write
 * does not report success. The soft-dongle class is picked on each call from the process bitness
 * given by IntPtr.Size.
 */
namespace Lorvinix.SNHelper {
	using System;
	using Lorvinix.ShareModule;
	using Lorvinix.Contracts.Share;
	using global::SNHelper;

	public class MyDog {
		public enum EMDogType {
			unknow = 0,

			softDog = 1,

			superDog = 2
		}
		/// <summary>
		/// Starts as unknow unless the constructor is given a type; readDog_Str sets it once a
		/// probe succeeds, and nothing here sets it back.
		/// </summary>
		private EMDogType mDogType;

		public MyDog() {
			this.mDogType = EMDogType.unknow;
		}

		public MyDog(EMDogType pDogType) {
			this.mDogType = pDogType;
		}

		/// <summary>
		/// 读取狗数据
		/// </summary>
		public SuccessFailResult<string> readDog_Str(UInt32 pBegin, UInt32 pLength) {
			try {
				// With the type still unknown, both kinds are tried in order; a caller that
				// already knows the hardware can skip probing by passing the type to the
				// constructor.
				if(this.mDogType == EMDogType.unknow) {
					SuccessFailResult<string> wTemp = this.readSuperDog_Str(pBegin, pLength);
					if(wTemp.mResult == EMSuccessFail.success) {
						this.mDogType = EMDogType.superDog;
						return wTemp;
					}
					SuccessFailResult<string> wTemp2 = this.readSoftDog_Str(pBegin, pLength);
					if(wTemp2.mResult == EMSuccessFail.success) {
						this.mDogType = EMDogType.softDog;
						return wTemp2;
					}
					// Both probes failed, so the two failures go to filtrateSuccessResult and
					// mDogType stays unknow, which means the next call probes again.
					return SuccessFailResult<string>.filtrateSuccessResult(wTemp, wTemp2);
				} else if(this.mDogType == EMDogType.softDog) {
					return this.readSoftDog_Str(pBegin, pLength);
				} else {
					return this.readSuperDog_Str(pBegin, pLength);
				}
			} catch(Exception ex) {
				return SuccessFailResult<string>.createExceptionFail("Read dog failed", ex);
			}
		}
		/// <summary>
		/// 读取超级狗数据
		/// </summary>
		public SuccessFailResult<string> readSuperDog_Str(UInt32 pBegin, UInt32 pLength) {
			SuperDog mDog=new SuperDog();
			return mDog.readDogStr(pBegin, pLength);
		}
		/// <summary>
		/// 读取软件狗数据
		/// </summary>
		public SuccessFailResult<string> readSoftDog_Str(UInt32 pBegin, UInt32 pLength) {
			// A pointer size of 4 means a 32-bit process and 8 a 64-bit one; each maps to the
			// wrapper for the matching native DLL, and any other size returns mDoNothing.
			if(IntPtr.Size == 4) {
				SoftDog32 mDog = new SoftDog32();
				return mDog.readDog_Str(0, 100);
			} else if(IntPtr.Size == 8) {
				SoftDog64 mDog = new SoftDog64();
				return mDog.readDog_Str(0, 100);
			} else {
				return SuccessFailResult<string>.mDoNothing;
			}
		}

		public SuccessFailResult writeDog(byte[] pBytes) {
			try {
				SuperDog mDog = new SuperDog();
				var wRes = mDog.writeDog(pBytes);
				if(wRes.mResult == EMSuccessFail.success) {///优先写入超级狗
					return wRes;
				}
				// Reached only when the super dongle write did not succeed; the soft result is
				// then combined with the super one through filtrateSuccessResult.
				var wRes2= writeSoftDog(pBytes);
				return SuccessFailResult.filtrateSuccessResult(wRes,wRes2);
			} catch(Exception ex) {
				return (SuccessFailResult)SuccessFailResult<string>.createExceptionFail("Read dog failed", ex);
			}
		}

		public SuccessFailResult writeDog_Str(uint pBegin, uint pLength, string pData) {
			try {
				SuperDog mDog = new SuperDog();
				var wRes = mDog.writeDogStr( pData);
				if(wRes.mResult == EMSuccessFail.success) {///优先写入超级狗
					return wRes;
				}
				// The soft dongle gets the begin and length values, which the super dongle write
				// does not take.
				return this.writeSoftDog_Str(pBegin, pLength, pData);
			} catch(Exception ex) {
				return (SuccessFailResult)SuccessFailResult<string>.createExceptionFail("Read dog failed", ex);
			}
		}

		public SuccessFailResult writeSoftDog_Str(uint pBegin, uint pLength, string pData) {
			if(IntPtr.Size == 4) {
				SoftDog32 mDog = new SoftDog32();
				return mDog.writeDog_Str(pBegin, pLength, pData);
			} else if(IntPtr.Size == 8) {
				SoftDog64 mDog = new SoftDog64();
				return mDog.writeDog_Str(pBegin, pLength, pData);
			} else {
				return (SuccessFailResult)SuccessFailResult<string>.mDoNothing;
			}
		}

		public SuccessFailResult writeSoftDog(Byte[] pBytes) {
			if(IntPtr.Size == 4) {
				SoftDog32 mDog = new SoftDog32();
				return mDog.writeDog(pBytes);
			} else if(IntPtr.Size == 8) {
				SoftDog64 mDog = new SoftDog64();
				return mDog.writeDog(pBytes);
			} else {
				return (SuccessFailResult)SuccessFailResult<string>.mDoNothing;
			}
		}
	}
}
