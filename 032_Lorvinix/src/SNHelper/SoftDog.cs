/*
 * Calls a native dongle DLL through P/Invoke; SoftDog32 binds Win32dll.dll and SoftDog64 binds
 * Win64dll.dll, and their code is otherwise the same. Each instance keeps its request in public
 * fields: DogAddr and DogBytes describe the range, DogData is the buffer pinned and passed to
 * native code, and Retcode holds the native return value, where 0 means success. ReadDog and
 * WriteDog only make the raw call, so DogBytes and DogData must be set first. The readDog_Str,
 * writeDog_Str and writeDog methods set those fields and turn the return code into result objects,
 * mapping strings to bytes one char per byte.
 */
namespace SNHelper {
	using Lorvinix.ShareModule;
	using System;
	using System.Runtime.InteropServices;

	public class SoftDog32 {
		private uint _DogBytes;

		/// <summary>
		/// The native read takes a byte count, an address and a pointer to a buffer that must hold
		/// at least that many bytes.
		/// </summary>
		[DllImport("Win32dll.dll",CharSet = CharSet.Ansi)]
		public static extern unsafe UInt32 DogRead(UInt32 idogBytes, UInt32 idogAddr, Byte* pdogData);

		[DllImport("Win32dll.dll", CharSet = CharSet.Ansi)]
		public static extern unsafe UInt32 DogWrite(UInt32 idogBytes, UInt32 idogAddr, Byte* pdogData);

		/// <summary>
		/// Setting the count also replaces DogData with a new zero-filled buffer of that length, so
		/// anything put in DogData before is discarded.
		/// </summary>
		public uint DogBytes {
			//软狗字节数
			get {
				return this._DogBytes;
			}
			set {
				this._DogBytes = value;
				this.DogData = new byte[(int)this._DogBytes];
			}
		}

		public UInt32 DogAddr;

		//软狗地址

		public Byte[] DogData;

		//软狗数据缓冲

		public SoftDog32(UInt16 num) {
			// The UInt16 argument limits the buffer to 65535 bytes.
			this.DogBytes = num;
		}

		/// <summary>
		/// Leaves DogData null, so ReadDog or WriteDog called before DogBytes is set throws.
		/// </summary>
		public SoftDog32() {
		}

		public UInt32 Retcode;

		public unsafe void ReadDog() {
			// fixed pins the array so the garbage collector cannot move it while native code uses
			// the pointer; an empty array throws IndexOutOfRangeException at DogData[0].
			fixed(Byte* pdata = &(this.DogData[0])) {
				this.Retcode = DogRead(this.DogBytes, this.DogAddr, pdata);
			}
		}

		public unsafe void WriteDog() {
			fixed(Byte* pdata = &(this.DogData[0])) {
				this.Retcode = DogWrite(this.DogBytes, this.DogAddr, pdata);
			}
		}

		public SuccessFailResult<String> readDog_Str(UInt32 pBegin, UInt32 pLength) {
			this.DogAddr = pBegin;
			// Allocates a buffer of pLength bytes; with pLength 0, ReadDog throws and the catch
			// below returns a fail result.
			this.DogBytes = pLength;
			try {
				this.ReadDog();
			} catch(Exception ex) {
				return SuccessFailResult<String>.createFailResultAutoConcat("Read dog error", ex);
			}

			if(this.Retcode == 0) {
				try {
					// Each byte becomes the char with the same code, so bytes 72 and 105 give
					// "Hi"; the string is always pLength chars long, zero bytes included.
					return SuccessFailResult<String>.createSuccessResult(new String(Array.ConvertAll(this.DogData, p => (Char)p)));
				} catch(Exception ex) {
					return SuccessFailResult<String>.createFailResultAutoConcat("Read dog data error", ex);
				}
			} else {
				// A nonzero native return is reported as its number inside the message text.
				return SuccessFailResult<String>.createFailResult("Read dog error code:" + this.Retcode.ToString());
			}
		}

		public SuccessFailResult writeDog_Str(UInt32 pBegin, UInt32 pLength, String pData) {
			this.DogAddr = pBegin;
			this.DogBytes = pLength;
			if(string.IsNullOrEmpty(pData)) {
				return SuccessFailResult.createFailResult("Write dongle data cannot be empty");
			}
			// One byte per char from the low 8 bits; the length is checked against pLength, so
			// "abc" with pLength 2 fails.
			var wDatas = Array.ConvertAll(pData.ToCharArray(), p=>(Byte)p);
			if(wDatas.Length > pLength) {
				return SuccessFailResult.createFailResult(string.Format("Length of write dongle data [{0}] exceeds specified parameter [{1}]", wDatas.Length, pLength));
			}
			return this.writeDog( wDatas);
		}

		public SuccessFailResult writeDog(Byte[] pBytes) {
			try {
				// Writes start at address 0 and cover the whole array.
				this.DogAddr = 0;
				// The count must be set before DogData is assigned, because the setter allocates a
				// new buffer; assigning pBytes afterwards makes the native call use the caller's
				// array.
				this.DogBytes = (UInt32)pBytes.Length;
				this.DogData = pBytes;
				try {
					this.WriteDog();
				} catch(Exception ex) {
					return SuccessFailResult.createFailResultAutoConcat("Write dog data error", ex);
				}
				// Retcode holds the value from the WriteDog call just made, and 0 means the write
				// succeeded.
				if(this.Retcode == 0) {
					return SuccessFailResult.mSuccessResult;
				} else {
					return SuccessFailResult.createFailResult("Write dog error code:" + this.Retcode.ToString());
				}
			} catch(Exception ex) {
				return SuccessFailResult.createFailResultAutoConcat("写入软件狗异常", ex);
			}
		}
	}

	/// <summary>
	/// Same as SoftDog32 but bound to Win64dll.dll, the library MyDog uses when IntPtr.Size is 8.
	/// </summary>
	public class SoftDog64 {
		private uint _DogBytes;

		[DllImport("Win64dll.dll", CharSet = CharSet.Ansi)]
		public static extern unsafe UInt32 DogRead(UInt32 idogBytes, UInt32 idogAddr, Byte* pdogData);

		[DllImport("Win64dll.dll", CharSet = CharSet.Ansi)]
		public static extern unsafe UInt32 DogWrite(UInt32 idogBytes, UInt32 idogAddr, Byte* pdogData);

		public uint DogBytes {
			//软狗字节数
			get {
				return this._DogBytes;
			}
			set {
				this._DogBytes = value;
				this.DogData = new byte[(int)this._DogBytes];
			}
		}

		public UInt32 DogAddr;

		//软狗地址

		public Byte[] DogData;

		//软狗数据缓冲

		public SoftDog64(UInt16 num) {
			this.DogBytes = num;
		}

		public SoftDog64() {
		}

		public UInt32 Retcode;

		public unsafe void ReadDog() {
			// The array is pinned for the duration of the native call; DogData must be non-null
			// and non-empty.
			fixed(Byte* pdata = &(this.DogData[0])) {
				this.Retcode = DogRead(this.DogBytes, this.DogAddr, pdata);
			}
		}

		public unsafe void WriteDog() {
			fixed(Byte* pdata = &(this.DogData[0])) {
				this.Retcode = DogWrite(this.DogBytes, this.DogAddr, pdata);
			}
		}

		public SuccessFailResult<String> readDog_Str(UInt32 pBegin, UInt32 pLength) {
			this.DogAddr = pBegin;
			// Replaces DogData with a zero-filled buffer of pLength bytes for the native read to
			// fill.
			this.DogBytes = pLength;
			try {
				this.ReadDog();
			} catch(Exception ex) {
				return SuccessFailResult<String>.createFailResultAutoConcat("Read dog error", ex);
			}

			if(this.Retcode == 0) {
				try {
					// Bytes map to chars of the same code, giving a string exactly pLength chars
					// long.
					return SuccessFailResult<String>.createSuccessResult(new String(Array.ConvertAll(this.DogData, p => (Char)p)));
				} catch(Exception ex) {
					return SuccessFailResult<String>.createFailResultAutoConcat("Read dog data error", ex);
				}
			} else {
				return SuccessFailResult<String>.createFailResult("Read dog error code:" + this.Retcode.ToString());
			}
		}

		public SuccessFailResult writeDog_Str(UInt32 pBegin, UInt32 pLength, String pData) {
			this.DogAddr = pBegin;
			this.DogBytes = pLength;
			if(string.IsNullOrEmpty(pData)) {
				return SuccessFailResult.createFailResult("Write dongle data cannot be empty");
			}
			var wDatas = Array.ConvertAll(pData.ToCharArray(), p => (Byte)p);
			// Rejects data longer than pLength: five chars against pLength 4 fails before any
			// native call.
			if(wDatas.Length > pLength) {
				return SuccessFailResult.createFailResult(string.Format("Length of write dongle data [{0}] exceeds specified parameter [{1}]", wDatas.Length, pLength));
			}
			return this.writeDog(wDatas);
		}

		public SuccessFailResult writeDog(Byte[] pBytes) {
			try {
				this.DogAddr = 0;
				// Set before DogData because the setter reallocates; the next line then points
				// DogData at the caller's array.
				this.DogBytes = (UInt32)pBytes.Length;
				this.DogData = pBytes;
				try {
					this.WriteDog();
				} catch(Exception ex) {
					return SuccessFailResult.createFailResultAutoConcat("Write dog data error", ex);
				}
				if(this.Retcode == 0) {
					return SuccessFailResult.mSuccessResult;
				} else {
					return SuccessFailResult.createFailResult("Write dog error code:" + this.Retcode.ToString());
				}
			} catch(Exception ex) {
				return SuccessFailResult.createFailResultAutoConcat("写入软件狗异常", ex);
			}
		}
	}

}
