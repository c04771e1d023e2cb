using System;

namespace NorlaRia.Interfaces
{
    /// <summary>
    /// Attribute for specifing that the decorated class is long-running task
    /// (and will take minuts to complete).
    /// The description of task should be included in the attribute.
    /// </summary>
    public class LongOperationAttribute : Attribute
    {
        /// <summary>
        /// Confirgurable description of a long operation.
        /// Should be plain, spaceless string, with capital first letter of each word.
        /// </summary>
        /// <example>
        /// FullSceneCleaning
        /// </example>
        public string OperationDescription { get; set; }

        /// <summary>
        /// Constructor for informatin about a long running operaion.
        /// </summary>
        /// <param name="operationDescription">
        /// Description of a long running operaion.
        /// It should be plain, spaceless string, with capital first letter of each word.
        /// </param>
        /// <example>
        /// FullSceneCleaning
        /// </example>
        public LongOperationAttribute( string operationDescription )
        {
            // Stored as given, with no check of the plain, spaceless form described above; null or
            // empty text is accepted.
            OperationDescription = operationDescription;
        }

    }
}
