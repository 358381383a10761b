/*
 * Carries the outcome of a render: a success flag, an error code and message for failures, and a
 * list of per-element issues.
 */
using System.Collections.Generic;

namespace LiteReport.Engine.Rendering
{
    public sealed class RenderResult
    {
        public IList<RenderIssue> Issues { get; set; } = new List<RenderIssue>();

        public bool Success { get; set; }

        public bool HasWarnings { get; set; }

        public string ErrorCode { get; set; }

        public string ErrorMessage { get; set; }

        /// <summary>
        /// Neither factory sets HasWarnings, and both start with an empty Issues list that callers
        /// can append to.
        /// </summary>
        public static RenderResult Ok()
        {
            return new RenderResult
            {
                Success = true
            };
        }

        public static RenderResult Fail(string errorCode, string errorMessage)
        {
            return new RenderResult
            {
                Success = false,
                ErrorCode = errorCode,
                ErrorMessage = errorMessage
            };
        }
    }

    public sealed class RenderIssue
    {
        /// <summary>
        /// Stays -1 unless a caller sets a cell index.
        /// </summary>
        public int CellIndex { get; set; } = -1;

        public string ElementId { get; set; } = string.Empty;

        public string ElementType { get; set; } = string.Empty;

        public string Message { get; set; } = string.Empty;
    }
}
