using System.ComponentModel;
using System.Security.Principal;
using Xunit;

namespace TELNORO.Common.Util.Tests
{
    /// <summary>
    /// Impersonator against the logon stand-in (stubs/winlogon). While it impersonates, the whole
    /// process runs as that user; this assembly runs its tests one at a time (see Ui.cs).
    /// </summary>
    public class ImpersonatorTests
    {
        [Fact]
        public void TheBlockRunsAsTheUserAndTheFormerIdentityComesBack()
        {
            string former = WindowsIdentity.GetCurrent().Name;
            Assert.NotEqual("nobody", former);
            using (new Impersonator("nobody", "PLANT", "pw"))
            {
                Assert.Equal("nobody", WindowsIdentity.GetCurrent().Name);
            }
            Assert.Equal(former, WindowsIdentity.GetCurrent().Name);
        }

        [Fact]
        public void AnUnknownUserThrowsTheLogonFailure()
        {
            var failure = Assert.Throws<Win32Exception>(() => new Impersonator("no-such-user", "PLANT", "pw"));
            Assert.Equal(1326, failure.NativeErrorCode);
            Assert.Equal("Logon failure", failure.Message);
            Assert.NotEqual("nobody", WindowsIdentity.GetCurrent().Name);
        }
    }
}
