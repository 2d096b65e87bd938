namespace PrireRel.Journal
{
    /// <summary>
    /// Some methods of Journal may return either 1) valid the object. 2) A null pointer or 3) an interface to the object.
    /// This to use as parameter for IL
    /// 
    /// </summary>
    public interface IJournalBusinessManager
    {
        JournalSchemaCourseObject[] getCourses();
        JournalSchemaDataHeaderObject[] getHeaders(JournalSchemaCourseObject Course);
        JournalSchemaDataObject getDataObject(JournalSchemaDataHeaderObject headerObject);
        JournalSchemaDataObject newDataObject();
        /// <summary>
        /// Returns a plain object, so callers must check what type comes back.
        /// </summary>
        object save(JournalSchemaDataObject dataObj);
        /// <summary>
        /// Creates a course for the given decider with a starting status and title; the status type
        /// is nested in JournalSchemaCourseObject.
        /// </summary>
        JournalSchemaCourseObject newCourseObject(int DeciderId, JournalSchemaCourseObject.CourseStatus Status, string Title);
    }
}
