CREATE TABLE Blog (
    UniqueId int IDENTITY(1,1) PRIMARY KEY,
    BlogId nvarchar(100),
    Name nvarchar(255),
    Url nvarchar(1000),
    Username nvarchar(100),
    Password nvarchar(100),
    Type int,
    SavePassword bit
);
CREATE TABLE Post (
    UniqueId int IDENTITY(1,1) PRIMARY KEY,
    BlogId int,
    Title nvarchar(255),
    Description ntext,
    DateCreated nvarchar(50),
    DateEdited nvarchar(50),
    Categories nvarchar(1000),
    CategoriesText nvarchar(1000),
    IsDraft bit,
    PostId nvarchar(100),
    PubDate datetime
)
