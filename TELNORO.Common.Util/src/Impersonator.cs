/*
 * Runs code as another Windows account: the constructor logs the account on and starts
 * impersonating it, and Dispose ends the impersonation. It is meant for a using block around the
 * work that needs the other identity. If any native step fails, the constructor throws a
 * Win32Exception that carries the last Win32 error. In that case no impersonation context is
 * stored, and Dispose has nothing to undo.
 */
using System;
using System.Runtime.InteropServices;
using System.Security.Principal;
using System.ComponentModel;

namespace TELNORO.Common.Util
{
	public class Impersonator:IDisposable
	{
		// obtains user token
		[DllImport("advapi32.dll", SetLastError = true)]
		private static extern int LogonUser(string lpszUserName, 
			string lpszDomain, string lpszPassword, int dwLogonType, int dwLogonProvider, ref IntPtr phToken);
		// closes open handes returned by LogonUser
		[DllImport("kernel32.dll", CharSet=CharSet.Auto)]
		private static extern bool CloseHandle(IntPtr handle);

		// creates duplicate token handle
		[DllImport("advapi32.dll", CharSet=CharSet.Auto, SetLastError=true)]
		private static extern int DuplicateToken(							IntPtr hToken, int impersonationLevel, ref IntPtr hNewToken);

		[DllImport("advapi32.dll", CharSet=CharSet.Auto, SetLastError=true)]
		private static extern bool RevertToSelf();

		private const int LOGON32_LOGON_INTERACTIVE = 2;
		private const int LOGON32_PROVIDER_DEFAULT = 0;

		/// <summary>
		/// This is set only after impersonation has succeeded. undoImpersonation checks it for
		/// null.
		/// </summary>
		WindowsImpersonationContext mImpersonationContext;

		public Impersonator(string userName, string domainName, string password)
		{
			impersonateValidUser(userName, domainName, password);
		}

		#region IDisposable Members

		public void Dispose()
		{
			undoImpersonation();			
		}

		#endregion

		private void impersonateValidUser(string userName, string domain, 
			string password)
		{
			WindowsIdentity tempWindowsIdentity;
			IntPtr token = IntPtr.Zero;
			IntPtr tokenDuplicate = IntPtr.Zero;
			try{
				// RevertToSelf drops any impersonation already active on the thread, so the logon
				// runs under the process identity.
				if(RevertToSelf()){
					// LogonUser and DuplicateToken return nonzero on success. Each failure branch
					// throws with Marshal.GetLastWin32Error, which is valid because the imports
					// set SetLastError.
					if(LogonUser(userName, domain, password, LOGON32_LOGON_INTERACTIVE,
						LOGON32_PROVIDER_DEFAULT, ref token) != 0){
						if(DuplicateToken(token, 2, ref tokenDuplicate) != 0){
							tempWindowsIdentity = new WindowsIdentity(tokenDuplicate);
							mImpersonationContext = tempWindowsIdentity.Impersonate();
						}else{
							throw new Win32Exception(Marshal.GetLastWin32Error());
						}
					}else{
						throw new Win32Exception(Marshal.GetLastWin32Error());
					}
				}else{
					throw new Win32Exception(Marshal.GetLastWin32Error());
				}
			}
			finally{
				// Both native handles are closed in the finally block, whether or not
				// impersonation succeeded, so a failed logon does not leak them.
				if(token!=IntPtr.Zero){
					CloseHandle(token);
				}
				if(tokenDuplicate!=IntPtr.Zero){
					CloseHandle(tokenDuplicate);
				}
			}
		}

		private void undoImpersonation()
		{	
			if(mImpersonationContext!=null) mImpersonationContext.Undo();
		}

	}
}
