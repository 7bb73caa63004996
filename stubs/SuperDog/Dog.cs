// Stand-in for the dongle vendor's .NET API (namespace SuperDog), written from 032_Lorvinix's calls:
// a machine with no dongle attached. Every login and file access answers DogStatus.DogNotFound.
namespace SuperDog {
	using System;

	/// <summary>
	/// Status of a dongle call. Only StatusOk is success.
	/// </summary>
	public enum DogStatus {
		StatusOk = 0,

		/// <summary>No dongle is attached.</summary>
		DogNotFound = 1,

		AlreadyLoggedIn = 2,

		/// <summary>The vendor's native run-time library could not be loaded.</summary>
		DotNetDllBroken = 3
	}

	/// <summary>
	/// The feature of the dongle to log in to.
	/// </summary>
	public struct DogFeature {
		private readonly int mId;

		private DogFeature(int pId) {
			this.mId = pId;
		}

		public static DogFeature Default {
			get {
				return new DogFeature(0);
			}
		}
	}

	/// <summary>
	/// A session with a dongle. With no dongle attached no login succeeds.
	/// </summary>
	public class Dog : IDisposable {
		private readonly DogFeature mFeature;

		public Dog(DogFeature pFeature) {
			this.mFeature = pFeature;
		}

		public bool IsLoggedIn() {
			return false;
		}

		public DogStatus Login(string pVendorCode, string pScope) {
			return DogStatus.DogNotFound;
		}

		public DogFile GetFile(int pFileId) {
			return new DogFile(pFileId);
		}

		public void Dispose() {
		}
	}

	/// <summary>
	/// A data file in the dongle; never open without a dongle.
	/// </summary>
	public class DogFile {
		private readonly int mFileId;

		internal DogFile(int pFileId) {
			this.mFileId = pFileId;
		}

		public bool IsLoggedIn() {
			return false;
		}

		public DogStatus FileSize(ref int pSize) {
			pSize = 0;
			return DogStatus.DogNotFound;
		}

		public DogStatus Read(byte[] pData, int pOffset, int pCount) {
			return DogStatus.DogNotFound;
		}

		public DogStatus Write(byte[] pData, int pOffset, int pCount) {
			return DogStatus.DogNotFound;
		}
	}
}
