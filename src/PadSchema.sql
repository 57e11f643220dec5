-- A new, empty pad (SQLite), in the form from before the first-run upgrade in OnFormLoad.
-- That upgrade runs because DBID is blank and the columns are not there yet: it adds
-- TopicMatches.DBID and DBver, Topics.ImgIdx, TopicDetail.TemplateID, LockingFlag, ByteLen and
-- Options, creates the unique index on Topics.TopicCode and stamps the GUID into the one
-- TopicMatches row below.
CREATE TABLE Topics ([Level] INT, Title text(255), TopicCode text(13), ParentTopicCode text(13), SeqNum INT, InUse bit);
CREATE TABLE TopicDetail (TopicCode text(13), Detail text);
-- A to E take the five coded dates that GetMasterCountData writes. The one row carries DBID and
-- DBver once the upgrade has added them.
CREATE TABLE TopicMatches (A text(50), B text(50), C text(50), D text(50), E text(50));
INSERT INTO TopicMatches (A) VALUES ('');
