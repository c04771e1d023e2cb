/*
 * Carries an exception as event data; GetException returns it to handlers such as the task
 * runner's fault handler in Program.
 */
using System;

namespace App.Host
{
    public class ExceptionEventArgs : EventArgs
    {
        private Exception m_Exception;

        public ExceptionEventArgs(Exception exception)
        {
            m_Exception = exception;
        }

        public Exception GetException()
        {
            return m_Exception;
        }
    }
}
