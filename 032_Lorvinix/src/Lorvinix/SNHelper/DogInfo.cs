/*
 * Plain data holder pairing a user ID, a serial-number version and a serial string.
 */
namespace Lorvinix.SNHelper {

	public class DogInfo {
		public int mUserID { get; set; }

		public int mSNVersion { get; set; }

		public string mSN { get; set; }
	}
}
