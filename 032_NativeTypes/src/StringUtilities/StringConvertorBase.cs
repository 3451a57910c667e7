/*
 * Owns two natively allocated NativeBlockList headers, kept in m_vec_hglobal and m_vec_bstr and
 * created by InternalInit from the constructor. Release goes through Dispose(bool): an explicit
 * Dispose passes true and calls InternalCleanUp directly, while the finalizer passes false and
 * reaches the same cleanup followed by a trace warning. TRACE is defined so that the
 * Trace.WriteLine call is compiled in.
 */
#define TRACE
using System;
using System.Diagnostics;

using Marshal = System.Runtime.InteropServices.Marshal;
using IntPtr = System.IntPtr;

namespace StringUtilities
{
	internal abstract partial class StringConvertorBase: System.IDisposable
	{
		protected unsafe NativeTypes.NativeBlockList* m_vec_hglobal = default(NativeTypes.NativeBlockList*);
		protected unsafe NativeTypes.NativeBlockList* m_vec_bstr = default(NativeTypes.NativeBlockList*);

		protected StringConvertorBase()
		{
			InternalInit();
		}

		protected unsafe void InternalInit()
		{
			NativeTypes.NativeBlockList* tmp_vec_bstr = default(NativeTypes.NativeBlockList*);
			NativeTypes.NativeBlockList* tmp_vec_hglobal = default(NativeTypes.NativeBlockList*);

			NativeTypes.NativeBlockList* allocated;

			try
			{
				// Allocates raw memory sized for NativeBlockList and zeroes the int fields at
				// offsets 4, 8 and 12. The first four bytes keep whatever @new returned.
				tmp_vec_hglobal = (NativeTypes.NativeBlockList*) NativeModule.@new((uint)sizeof(NativeTypes.NativeBlockList));
				// When @new yields null, no offsets are written and null is what gets stored in
				// the field below.
				if (tmp_vec_hglobal != null)
				{
					*(int*)((byte*)tmp_vec_hglobal + 4) = 0;
					*(int*)((byte*)tmp_vec_hglobal + 8) = 0;
					*(int*)((byte*)tmp_vec_hglobal + 12) = 0;
					allocated = tmp_vec_hglobal;
				}
				else
					allocated = null;
			}
			catch
			{
				// tmp_vec_hglobal starts as null, so if @new itself throws, null is what is passed
				// to delete; the exception then propagates unchanged.
				NativeModule.delete(tmp_vec_hglobal);
				throw;
			}
			m_vec_hglobal = allocated;

			// The second list is allocated, zeroed and stored the same way, begun only after the
			// first pointer is already in m_vec_hglobal.
			try
			{
				tmp_vec_bstr = (NativeTypes.NativeBlockList*) NativeModule.@new((uint)sizeof(NativeTypes.NativeBlockList));
				if (tmp_vec_bstr != null)
				{
					*(int*)((byte*)tmp_vec_bstr + 4) = 0;
					*(int*)((byte*)tmp_vec_bstr + 8) = 0;
					*(int*)((byte*)tmp_vec_bstr + 12) = 0;
					allocated = tmp_vec_bstr;
				}
				else
					allocated = null;
			}
			catch
			{
				NativeModule.delete(tmp_vec_bstr);
				throw;
			}
			m_vec_bstr = allocated;


		}

		/// <summary>
		/// Reached only through Dispose(false) from the finalizer, which means Dispose was not
		/// called, hence the trace message after cleanup.
		/// </summary>
		private void InternalCleanUpOnFinalizerThread()
		{
			InternalCleanUp();
			System.Diagnostics.Trace.WriteLine("Finalizer should not have got called");
		}

		#region IDisposable Members
		protected virtual void Dispose(bool disposing)
		{
			if(disposing)
			{
				InternalCleanUp();
			}
			else
			{
				InternalCleanUpOnFinalizerThread();
			}
		}

		public void Dispose()
		{
			Dispose(true);

			// Take yourself off of the finalization queue 
			// to prevent finalization code for this object
			// from executing a second time.
			GC.SuppressFinalize(this);
		}
		#endregion

		~StringConvertorBase()
		{
			Dispose(false);
		}
	}
}
