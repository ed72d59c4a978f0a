using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using System.Globalization;
using System.Security.Cryptography;

namespace ClpLicensing
{
	/////////////////////////////////////////////////////////////////////////////////////////////
	/////////////////////////////////////////////////////////////////////////////////////////////

	// This class contains the definitions of licensing DLLs C external functions
	public class Clp 
	{
		// Parameters for clpAddParam()
		public	const int URL_ALL		= 0xff;						// For all url activation
		public	const string APPL_VERSION	= "applVersion";		// Application version

		// Error code returned by clpCheck()
		public	const int CLPE_OK		= 0x0000;					// Main licensing return

		// Check code returned by clpCheckCode
		public	const int CLPC_MASK_MAIN		= 0x0f;				// Main licensing mask
		public	const int CLPC_MASK_BLOCKED		= 0x10;				// Blocked
		public	const int CLPC_MASK_POSTPONED	= 0x20;				// Postponed
		public	const int CLPC_NO				= 0x00;				// No more grace period
		public	const int CLPC_OK				= 0x01;				// Product installed
		public	const int CLPC_GRACE			= 0x02;				// Grace period
		public	const int CLPC_NO_BLOCKED		= 0x10;				// No more grace period and blocked
		public	const int CLPC_GRACE_BLOCKED	= 0x12;				// Grace period and blocked
		public	const int CLPC_POSTPONED		= 0x21;				// Licensing postponed

		/// <summary>
		/// Every native entry point is called with the default calling convention and ANSI
		/// marshalling; the handle returned by clpInit is passed back to every other call as an
		/// int.
		/// </summary>
		[ DllImport ( "clp.dll" ) ]
		public	static extern int clpInit ( string lang, string compName, [ MarshalAs ( UnmanagedType.LPArray, ArraySubType=UnmanagedType.LPStr ) ] string[] clpapp ) ;
		[ DllImport ( "clp.dll" ) ]
		public	static extern void clpAddParam ( int hclp, int url, [ MarshalAs ( UnmanagedType.LPStr ) ] string param, [ MarshalAs ( UnmanagedType.LPStr ) ] string value );
		[ DllImport ( "dyndlg.dll" ) ]
		public	static extern int OpenDb ( int hInst, int hWnd, int dialog );
		[ DllImport ( "clp.dll" ) ]
		public	static extern int clpCheck ( int myhclp, UserDialog myUserDialog, int param, uint challenge );
		[ DllImport ( "clp.dll" ) ]
		public	static extern uint clpCheckCode_r ( int myhclp, uint challenge );
		[ DllImport ( "clp.dll" ) ]
		[ return : MarshalAs ( UnmanagedType.LPStr ) ]
		public	static extern string clpGetDebugErrStr ( int hclp );
		[ DllImport ( "clp.dll" ) ]
		public	static extern void clpSetCnxeCallback ( int hclp, CnxeCallback cnxeCallback, int param );
		[ DllImport ( "clp.dll" ) ]
		public	static extern void clpEnd ( int hclp );
	}

	/////////////////////////////////////////////////////////////////////////////////////////////
	/////////////////////////////////////////////////////////////////////////////////////////////

	// This class contains methods of licensing management
	public class LicensingCls
	{
		/// <summary>
		/// Zero means no open session; LicensingEnd relies on that to decide whether clpEnd is
		/// needed.
		/// </summary>
		private	int		myhclp;					// Private clp handle
		/// <summary>
		/// Slots 0 to 24 hold the generator state; slot 25 is the read index into them.
		/// </summary>
		private	uint[]	tseed = new uint[26];	// Private random generator registers

		/// <summary>
		/// Default constructor of class: initialize myhclp.
		/// </summary>
		public LicensingCls( ) 
		{
			myhclp = 0;
		}

		/// <summary>
		/// Init licensing session and check licensing.
		/// </summary>
		/// <param name="appVersion"></param>
		/// <returns>false if licensing failed</returns>
		public bool LicensingInit ( string appVersion ) {
			bool				userRet = false;
			string				lang;
			string[]			clpapp;
			CnxeCallback		cnxeCb;
			uint				challenge;
			UserDialog			uD;
			int					ret;
			uint				cc;
			uint				digest;

			// The order matters: a session is opened and configured, the callback is registered,
			// and only then is the check run with a fresh challenge.
			try {
				// Get language using c# class attribute
				lang = CultureInfo.CurrentCulture.ToString().Substring( 0, 2 );

				// Get license header file content
				clpapp = GetHdrFileContent ( appVersion );

				// Init licensing session				
				myhclp  = Clp.clpInit ( lang, System.Environment.MachineName, clpapp );
				// The same version string that selected the header data is also sent as a
				// parameter to every activation URL.
				Clp.clpAddParam ( myhclp, Clp.URL_ALL, Clp.APPL_VERSION, appVersion );
				cnxeCb = new CnxeCallback ( cnxeMessageBox );
				Clp.clpSetCnxeCallback ( myhclp, cnxeCb, 0 );
				
				// Check clp
				challenge	= createChallenge ( );
				uD			= new UserDialog ( userDialog );
				ret = Clp.clpCheck ( myhclp, uD, 0, challenge );
				userRet = displayReturn ( ret );
				// The check code comes back offset by a value derived from the challenge; the next
				// step takes that offset away again.
				cc = Clp.clpCheckCode_r ( myhclp, challenge );

				// Check checkCode
				digest = cc - digestChallenge( challenge );
				// This overwrites the result of displayReturn, so the value returned depends only
				// on the decoded check code.
				userRet = displayCheckCode ( digest );

			} catch ( Exception e ) {
				// Any exception on the way, including from the native calls, ends as a failed
				// licence check.
				userRet = false;
			} finally {
			}

			return userRet;
		}

		/// <summary>
		/// CHeck licensing
		/// </summary>
		/// <returns>false if licensing check failed</returns>
		public bool LicensingCheck ( ) {
			bool				userRet = false;
			uint				challenge;
			UserDialog			uD;
			int					ret;
			uint				cc;
			uint				digest;			

			try {
				// Check clp
				challenge	= createChallenge ( );
				uD			= new UserDialog ( userDialog );
				ret = Clp.clpCheck ( myhclp, uD, 0, challenge );
				userRet = displayReturn ( ret );
				cc = Clp.clpCheckCode_r ( myhclp, challenge );

				// Check checkCode
				digest = cc - digestChallenge( challenge );
				userRet = displayCheckCode ( digest );

			} catch ( Exception e ) {
				userRet = false;
			} finally {
			}

			return userRet;
		}
			
		/// <summary>
		/// Licensing session end
		/// </summary>
		public void LicensingEnd ( ) {
			try {
				if ( myhclp != 0 ) {				
					Clp.clpEnd ( myhclp );
					// The handle is cleared so that a second call does not end the session twice.
					myhclp = 0;
				}
			} catch ( Exception e ) {
			} finally {
			}
		}

		/// <summary>
		/// Init random generator
		/// </summary>
		/// <param name="seed"></param>
		private void initRand2 ( uint seed ) {
			// Setting the low bit keeps the first register odd, so that every register after it,
			// each an odd multiple of the one before, is nonzero. For example, seed 0 gives
			// tseed[0] = 1 and tseed[1] = 69069.
			tseed[0] = ( seed | 1 ) & 0xffffffff;
			for ( int i=1; i<25 ; i++ ) {
				tseed[i] = ( 69069 * tseed[i-1] ) & 0xffffffff;
			}
			// The read index starts at 0, so the first rand2 call after seeding returns tempered
			// tseed[0] without first regenerating the table.
			tseed[25] = 0;
		}

		/// <summary>
		/// Generate a random value
		/// </summary>
		/// <returns>uint challenge</returns>
		private uint rand2 ( ) {
			uint				myret;
			// The low bit of a register picks 0 or the constant, so the constant is mixed in only
			// for odd registers.
			uint[]				xor = { 0, 2394935336 };
			uint				p;
			int					i;

				p = tseed[25];
				// Once all 25 registers have been read, the whole table is regenerated and the
				// index goes back to 0.
				if ( p == 25 ) {
					for ( i=0 ; i<18 ; i++ ) {
						tseed[i] = tseed[i+7] ^ ( tseed[i] >> 1 ) ^ xor[tseed[i] & 0x01];
					}
					// i continues from 18; these registers wrap around to the start of the table,
					// which has already been updated.
					for ( ; i<25 ; i++ ) {
						tseed[i] = tseed[i-18] ^ ( tseed[i] >> 1 ) ^ xor[tseed[i] & 0x01];
					}
					tseed[25] = 0;
				}
				myret = tseed[p];
				tseed[25]++;

				// The shifts and masks temper the raw register before it is returned; the masks
				// must match whatever produces the check code.
				myret ^= ( myret << 7 ) & 0x2b5b2500;
				myret ^= ( myret << 15 ) & 0xdb8b0000;
				myret &= 0xffffffff;
				myret ^= ( myret >> 16 );

				return myret;
		}

		/// <summary>
		/// Create challenge value
		/// </summary>
		/// <returns></returns>
		private uint createChallenge ( ) {
			uint				challenge;
			byte[]				bytes = new byte[4];

			// The challenge comes from the cryptographic generator and not from rand2, which only
			// derives the offset from it.
			using ( RandomNumberGenerator rng = RandomNumberGenerator.Create ( ) ) {
				rng.GetBytes ( bytes );
			}
			challenge = BitConverter.ToUInt32 ( bytes, 0 );

			return challenge;
		}

		/// <summary>
		/// Create checkcode
		/// </summary>
		/// <returns></returns>
		private uint digestChallenge ( uint challenge ) {
			uint				digest;

			// The generator is reseeded on every call, so the same challenge always gives the same
			// offset.
			initRand2 ( (uint) challenge );
			digest = rand2 ( );

			return digest;
		}

		/// <summary>
		/// User dialog
		/// </summary>
		/// <param name="hclp"></param>
		/// <param name="param"></param>
		/// <param name="dialog"></param>
		/// <returns>always 1</returns>
		private static int userDialog ( int hclp, int param, int dialog ) {

			// A negative result from OpenDb only shows a message; the callback returns 1 either
			// way.
			if ( Clp.OpenDb ( 0, param, dialog ) < 0 ) {
				MessageBox.Show ( "Error in accessing licensing dialogue." );
			}

			return 1;
		}

		/// <summary>
		/// Check the return code of the licensing check.
		/// </summary>
		/// <param name="clpReturn"></param>
		/// <returns>false if clp error</returns>
		private bool displayReturn ( int clpReturn ) {
			bool				userRet = false;

			// Only CLPE_OK counts as success; every other error code maps to false.
			if ( clpReturn != Clp.CLPE_OK ) {
				userRet = false;
			} else {
				userRet = true;
			}

			return userRet;
		}

		/// <summary>
		/// Decode check code (restrictions/grace/postponed)
		/// </summary>
		/// <param name="cc"></param>
		/// <returns>false if clp not ok</returns>
		private bool displayCheckCode ( uint cc ) {
			bool				userRet = false;

			// The check code states with a grace period, a postponement or full installation give
			// true, even when combined with the blocked bit. Any value not listed here gives
			// false.
			switch ( cc ) {
				case Clp.CLPC_GRACE :
					userRet = true;
					break;
				case Clp.CLPC_OK :
					userRet = true;
					break;
				case Clp.CLPC_GRACE_BLOCKED :
					userRet = true;
					break;
				case Clp.CLPC_POSTPONED :
					userRet = true;
					break;
				case Clp.CLPC_NO :
					userRet = false;
					break;
				case Clp.CLPC_NO_BLOCKED :
					userRet = false;
					break;
				default :
					userRet = false;
					break;
			}

			return userRet;
		}

		/// <summary>
		/// In case of connexion error user dialog (retry/abord)
		/// </summary>
		/// <param name="hlcp"></param>
		/// <param name="param"></param>
		/// <param name="errorCode"></param>
		/// <param name="checkCode"></param>
		/// <param name="grace"></param>
		/// <param name="graceUnit"></param>
		/// <returns>0 if abord , 1 if retry</returns>
		public static int cnxeMessageBox ( int hlcp, int param, int errorCode, int checkCode, int grace, int graceUnit ) {
			DialogResult		ret;
			int					userRet;

				ret = MessageBox.Show ( "Your computer must be connected to the Internet during product activation.\nPlease check your Internet connection before clicking Retry.", "Connection error", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error );
			// Closing the box counts the same as Cancel; only Retry asks the library to try again.
			if ( ret != DialogResult.Retry ) {
				userRet = 0;
			} else {
				userRet = 1;
			}

			return userRet;
		}

		/// <summary>
		/// Get licensing header content for the application version
		/// </summary>
		/// <param name="appVersion"></param>
		/// <returns></returns>
		private string[]	GetHdrFileContent ( string appVersion ) {
			string[]		clpApp;

			clpApp = null; // To avoid VS 2003 syntax warning

			// These are substring matches tested in this order, so the first version fragment
			// found anywhere in the string wins.
			if ( appVersion.IndexOf ( "4.1.1" ) > -1 ) {
				clpApp = ClpApp.AV34CU92_AVQ_PPSUK_001_2;
			} else if ( appVersion.IndexOf ( "4.1.3" ) > -1 ) {
				clpApp = ClpApp.AV34CU92_AVQ_PPSFR_001_6;
			} else if ( appVersion.IndexOf ( "4.1.4" ) > -1 ) {
				clpApp = ClpApp.AV34CU92_AVQ_PPSUS_001_3;
			} else if ( appVersion.IndexOf ( "4.1.5" ) > -1 ) {
				clpApp = ClpApp.AV34CU92_AVQ_PPSDE_001_1;
			} else if ( appVersion.IndexOf ( "4.1.7" ) > -1 ) {
				clpApp = ClpApp.AV34CU92_AVQ_PPSUKCorp_001_4;
			} else if ( appVersion.IndexOf ( "4.1.8" ) > -1 ) {
				clpApp = ClpApp.AV34CU92_AVQ_PPSUKFCorp_001_7;
			} else if ( appVersion.IndexOf ( "4.1.2" ) > -1 ) {
				clpApp = ClpApp.AV34CU92_AVQ_PPSSP_001_5;
			} else {
				// An unmatched version gives null, and that null is what clpInit receives.
				clpApp = null;
			}

			return clpApp;
		}
	}
	/////////////////////////////////////////////////////////////////////////////////////////////
	/////////////////////////////////////////////////////////////////////////////////////////////
}
	/*
	 * delegates
	 */

	public delegate int CnxeCallback ( int hclp, int param, int errorCode, int checkCode, int grace, int graceUnit );
	public delegate int UserDialog ( int hclp, int param, int dialog );
