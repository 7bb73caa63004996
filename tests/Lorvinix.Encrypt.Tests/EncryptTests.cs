/*
 * Checks MESymmetric AES encryption with a fixed key and IV passed as Base64, and MEHash salted
 * MD5 password hashes. A connection string encrypted by one instance decrypts with a second
 * instance set up with the same key and IV, and decrypting text that is not cipher text throws. A
 * stored hash is reproduced only from the same password together with the salt saved when it was
 * made, and a new salted hash gets a different salt.
 */
using System;
using System.Security.Cryptography;
using Lorvinix.Encrypt;
using Xunit;

namespace Lorvinix.Encrypt.Tests
{
    // As the DalnoLix folder uses the library: the saved connection string (GlobalBase.connectionString / init) and
    // the salted operator passwords (FrmOperators, UserRule).
    public class EncryptTests
    {
        [Fact]
        public void ConnectionStringRoundTripsAndAPlainStringFailsToDecrypt()
        {
            var key = Convert.ToBase64String(new byte[32] { 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32 });
            var iv = Convert.ToBase64String(new byte[16] { 9, 8, 7, 6, 5, 4, 3, 2, 1, 0, 1, 2, 3, 4, 5, 6 });
            const string plain = "Data Source=(local);Initial Catalog=TMDB;User ID=sa;Password=密码";

            var setter = new MESymmetric(MESymmetric.MEEncryptionType.aes, plain);
            setter.KeyBase64 = key;
            setter.IVBase64 = iv;
            string saved = setter.Encrypt();
            Assert.NotEqual(plain, saved);
            // The saved value must be valid Base64, since FromBase64String throws on anything
            // else.
            Convert.FromBase64String(saved);

            var reader = new MESymmetric(MESymmetric.MEEncryptionType.aes);
            reader.KeyBase64 = key;
            reader.IVBase64 = iv;
            Assert.Equal(plain, reader.Decrypt(saved));
            // init keeps a plain value from the settings only because decrypting it throws
            Assert.ThrowsAny<Exception>(() => reader.Decrypt(plain));
        }

        [Fact]
        public void APasswordHashedWithANewSaltMatchesOnlyTheSamePasswordAndSalt()
        {
            var create = new MEHash(MEHash.MEHashType.MD5);
            create.UseSalt = true;
            // The salt made for this hash is read back through SaltValue, because the same salt is
            // needed later to check the password.
            string stored = create.CreateHash("secret1", true);
            string salt = create.SaltValue;
            Assert.False(string.IsNullOrEmpty(salt));
            Assert.True(salt.Length <= 12); // fSalt holds 12 characters

            // UserRule.login / ComparePwd
            Assert.Equal(stored, new MEHash().CreateHash("secret1", salt));
            Assert.NotEqual(stored, new MEHash().CreateHash("secret2", salt));
            // Hashing the same password without the salt does not give the salted hash.
            Assert.NotEqual(stored, new MEHash().CreateHash("secret1", false));

            var again = new MEHash();
            // A fresh salted hash of the same password differs, because it comes with a new salt.
            Assert.NotEqual(stored, again.CreateHash("secret1", true));
            Assert.NotEqual(salt, again.SaltValue);
        }
    }
}
