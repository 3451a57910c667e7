/*
 * Tracks connection state in one flag, m_bConnected, which starts false and is read by
 * IsConnected, Disconnect and the two-argument constructor. Disposal follows the usual pattern:
 * the explicit call routes through Dispose(true) to CleanUp and then suppresses finalization.
 */
using System;
using System.Net.Sockets;

namespace ValdeFen
{
    class CAsyncSocketManager: IDisposable
    {
        private bool m_bConnected = false;

        public CAsyncSocketManager(string serverName, int serverPort)
        {
            try
            {
                // Disconnect is called here only when the flag reads true at construction time.
                if (m_bConnected == true)
                {
                    this.Disconnect();
                }

            }
            catch (Exception Ex)
            {
                throw Ex;
            }
            
        }
        public CAsyncSocketManager()
        {
        }

        private void CleanUp()
        {
        }

        protected virtual void Dispose(bool disposing)
        {
            if (disposing)
                CleanUp();
        }

        #region IDisposable Members

        public void Dispose()
        {
            Dispose(true);

            // Take yourself off of the finalization queue 
            // to prevent finalization code for this object
            // from executing a second time.
            GC.SuppressFinalize(this);

        }

        #endregion

        /// <summary>
        /// Returns false whatever the arguments and leaves m_bConnected as it is.
        /// </summary>
        public bool Connect(String serverName, Int32 serverPort)
        {
            return false;
        }
        #region getters
        public bool IsConnected()
        {
            return this.m_bConnected;
        }
        #endregion getters

        /// <summary>
        /// Reports the flag's current value, true when connected and false otherwise, without
        /// changing the flag itself.
        /// </summary>
        public bool Disconnect()
        {
            if (this.m_bConnected == true)
                return true;
            else return false;
        }

    }
}
